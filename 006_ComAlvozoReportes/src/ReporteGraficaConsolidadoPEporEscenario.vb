' Builds a bar chart that compares inherent and residual risk for each scenario of a study, drawn
' inside a Telerik report. When the chart asks for data, the report loads a consolidated
' existing-protection dataset for IdEstudio and enriches each row in place with its audit finding
' ids. It also adds inherent-risk text and color and protection text, both looked up by IdEmpresa.
' It then reads those rows again to build two bar series colored by level name, plus one axis
' label per scenario. IdEmpresa and IdEstudio should be set before the chart renders, since both
' feed the queries.
Partial Public Class ReporteGraficaConsolidadoPEporEscenario
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Company id, used only to look up risk-level text and colors; it stays 0 if never assigned.
    ''' </summary>
    Private _idEmpresa As Integer

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Study id passed to both the consolidated query and the per-scenario findings query.
    ''' </summary>
    Private _idEstudio As Integer

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Shared functions that return localized text from the project resources and need no report
    ''' instance.
    ''' </summary>
    Public Shared Function RIvsRR() As String
        Return My.Resources.Idioma.RIvsRR
    End Function

    Public Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.Riesgo
    End Function


    ''' <summary>
    ''' Clearing the legend, series and axis items first means a repeated request starts from an
    ''' empty chart instead of appending a second set of bars.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()

        Dim objDaoEstudioAmenaza As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente

        Dim ds As DataSet
        ds = objDaoEstudioAmenaza.ConsolidadoProteccionExistentePorEscenario(IdEstudio, "")

        Dim daoEstudioAmenaza As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza


        ' Each row is changed in place, so the chart loop below reads the enriched values from the
        ' same table.
        For Each row As DataRow In ds.Tables(0).Rows
            Dim dsRelacionDeEscenarioConHallazgoDeAuditoria As DataSet
            dsRelacionDeEscenarioConHallazgoDeAuditoria = objDaoEstudioAmenaza.EscenariosConHallazgosAuditoria(IdEstudio, row("idEscenario"))

            Dim contaux As Integer = 1

            For Each rowAux As DataRow In dsRelacionDeEscenarioConHallazgoDeAuditoria.Tables(0).Rows
                ' Appends each finding id plus a line break and comma to the existing text. For
                ' example, ids 4 and 7 give "4", line break, ", 7", line break, ", ".
                row("Hallazgo") = row("Hallazgo") & rowAux("idHallazgo") & vbCrLf & ", "
                contaux = contaux + 1
            Next

            Dim dsTextoRiesgoInherente As DataSet
            dsTextoRiesgoInherente = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(row("valorRiesgoInherente"), IdEmpresa)

            ' If several rows come back, the last one wins; if none, the row keeps the values from
            ' the consolidated query. The chart reads ColorNivel, which matches colorNivel because
            ' DataTable column lookup falls back to a case-insensitive match.
            For Each rowRiesgoInherente As DataRow In dsTextoRiesgoInherente.Tables(0).Rows
                row("RiesgoInherente") = row("valorRiesgoInherente") & "-" & rowRiesgoInherente("descripcionRiesgoInherente")
                row("colorNivel") = rowRiesgoInherente("colorNivel")
            Next

            Dim dsTextoValorProteccion As DataSet
            ' Only the protection text is taken from this lookup; its color fields are not copied.
            dsTextoValorProteccion = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(row("valorProteccion"), IdEmpresa)

            For Each rowTextoValorProteccion As DataRow In dsTextoValorProteccion.Tables(0).Rows
                row("proteccionExistente") = rowTextoValorProteccion("proteccionExistente")
            Next
        Next

        Dim firstSeries As Telerik.Reporting.Charting.ChartSeries
        firstSeries = New Telerik.Reporting.Charting.ChartSeries()
        firstSeries.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        Dim secondSeries As Telerik.Reporting.Charting.ChartSeries
        secondSeries = New Telerik.Reporting.Charting.ChartSeries()
        secondSeries.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar


        ' VB array bounds give the upper index, so New Color(3) holds four entries, indexed 0 to
        ' 3.
        Dim colors As Color() = New Color(3) {}
        colors(0) = System.Drawing.Color.Red
        colors(1) = System.Drawing.Color.Yellow
        colors(2) = System.Drawing.Color.Green
        colors(3) = System.Drawing.Color.Orange


        ' Same colors as the main fill, so each bar's gradient shows as a single solid color.
        Dim colorsDegradado As Color() = New Color(3) {}
        colorsDegradado(0) = System.Drawing.Color.Red
        colorsDegradado(1) = System.Drawing.Color.Yellow
        colorsDegradado(2) = System.Drawing.Color.Green
        colorsDegradado(3) = System.Drawing.Color.Orange

        Dim riesgoInh As Telerik.Reporting.Charting.ChartSeriesItem
        Dim riesgoRes As Telerik.Reporting.Charting.ChartSeriesItem

        For Each fila As DataRow In ds.Tables(0).Rows

            riesgoInh = New Telerik.Reporting.Charting.ChartSeriesItem()
            ' Level names are matched as exact strings; any other value leaves the item with its
            ' default fill.
            If fila("ColorNivel") = "rojo" Then
                riesgoInh.Appearance.FillStyle.MainColor = colors(0)
                riesgoInh.Appearance.FillStyle.SecondColor = colorsDegradado(0)
            End If
            If fila("ColorNivel") = "amarillo" Then
                riesgoInh.Appearance.FillStyle.MainColor = colors(1)
                riesgoInh.Appearance.FillStyle.SecondColor = colorsDegradado(1)
            End If
            If fila("ColorNivel") = "verde" Then
                riesgoInh.Appearance.FillStyle.MainColor = colors(2)
                riesgoInh.Appearance.FillStyle.SecondColor = colorsDegradado(2)
            End If
            If fila("ColorNivel") = "naranja" Then
                riesgoInh.Appearance.FillStyle.MainColor = colors(3)
                riesgoInh.Appearance.FillStyle.SecondColor = colorsDegradado(3)
            End If

            riesgoRes = New Telerik.Reporting.Charting.ChartSeriesItem()
            If fila("ColorNivelRR") = "rojo" Then
                riesgoRes.Appearance.FillStyle.MainColor = colors(0)
                riesgoRes.Appearance.FillStyle.SecondColor = colorsDegradado(0)
            End If
            If fila("ColorNivelRR") = "amarillo" Then
                riesgoRes.Appearance.FillStyle.MainColor = colors(1)
                riesgoRes.Appearance.FillStyle.SecondColor = colorsDegradado(1)
            End If
            If fila("ColorNivelRR") = "verde" Then
                riesgoRes.Appearance.FillStyle.MainColor = colors(2)
                riesgoRes.Appearance.FillStyle.SecondColor = colorsDegradado(2)
            End If
            If fila("ColorNivelRR") = "naranja" Then
                riesgoRes.Appearance.FillStyle.MainColor = colors(3)
                riesgoRes.Appearance.FillStyle.SecondColor = colorsDegradado(3)
            End If

            ' Bar height is the raw numeric risk value taken from the row.
            riesgoInh.YValue = fila("valorRiesgoInherente")
            riesgoRes.YValue = fila("valorRiesgoresidual")

            firstSeries.AddItem(riesgoInh)
            secondSeries.AddItem(riesgoRes)
            ' Labels are added in the same order as the series items, so label i sits under bar
            ' pair i; scenario 12 gives "RI RR (12)".
            Chart1.PlotArea.XAxis.AddItem("RI RR (" & fila("idEscenario") & ")")

        Next

        ' With AutoScale off, the axis shows the labels added above instead of generated ones.
        Chart1.PlotArea.XAxis.AutoScale = False

        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' Manual positioning only takes effect because Auto is set to False just above.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0

        Chart1.PlotArea.XAxis.AutoScale = False


        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Drawing.Color.Black

        ' The inherent-risk series is added first, so it is drawn as the first bar in each pair.
        Chart1.Series.Add(firstSeries)
        Chart1.Series.Add(secondSeries)

    End Sub
End Class
