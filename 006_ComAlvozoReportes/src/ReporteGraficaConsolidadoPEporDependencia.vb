' Builds a bar chart comparing inherent risk with residual risk for each area of a study. When the
' chart asks for data, the per-dependency consolidation rows are loaded and enriched with finding
' ids, risk text and protection text from lookups. One bar is then added to each of two series per
' row, colored by level name. The chart needs IdEstudio and IdEmpresa to be set before it renders.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles
Partial Public Class ReporteGraficaConsolidadoPEporDependencia
    Inherits Telerik.Reporting.Report

    Public Property IdEmpresa() As Integer
    Public Property IdEstudio() As Integer
    Private _idEtapa As Integer
    ''' <summary>
    ''' The value is held in an Integer field, so any string assigned here is converted to a number
    ''' when set and read back as text.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            _idEtapa = value
        End Set
    End Property
    Public Sub New()
        ' Requerido para admitir el Diseñador de reportes
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These four shared helpers only return localized text from the Idioma resources.
    ''' </summary>
    Public Shared Function RIvsRR() As String
        Return My.Resources.Idioma.RIvsRR
    End Function
    Public Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.Riesgo
    End Function
    Public Shared Function Horasestimadas() As String
        Return My.Resources.Idioma.horasestimadas
    End Function
    Public Shared Function Horasreales() As String
        Return My.Resources.Idioma.horasreales
    End Function
    ''' <summary>
    ''' Rebuilds the chart each time data is requested, so the series and X-axis items are cleared
    ''' first to avoid duplicating bars and labels.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()
        Dim coloresinherente() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        Dim coloresresidual() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        Dim objDaoConsolidadoProteccioExistente As New audDaoConsolidadoProteccionExistente

        ' The second argument is passed as an empty string, and each row must expose idArea,
        ' valorRiesgoInherente, valorProteccion, valorRiesgoresidual, ColorNivel and ColorNivelRR.
        Dim dsConsolidadoProteccionExistente As DataSet = objDaoConsolidadoProteccioExistente.ConsolidadoProteccionExistentePorDependencia(Me.IdEstudio, "")
        Dim daoEstudioAmenaza As New DaoEstudioAmenaza


        For Each dr As DataRow In dsConsolidadoProteccionExistente.Tables(0).Rows
            Dim dshall As DataSet = objDaoConsolidadoProteccioExistente.AreasConHallazgosAuditoria(Me.IdEstudio, dr("idArea"))
            If dshall.Tables(0).Rows.Count > 0 Then
                Dim contador As Integer = 1
                For Each dhall As DataRow In dshall.Tables(0).Rows
                    ' Finding ids are appended to whatever Hallazgo already holds. For example,
                    ' findings 3 and 7 add "3- 7- ".
                    dr("Hallazgo") = dr("Hallazgo") & dhall("idHallazgo") & "- "
                    contador = contador + 1
                Next
            Else
                ' Areas without findings get an empty Hallazgo instead of the value loaded from
                ' the query.
                dr("Hallazgo") = ""
            End If

            Dim dsriesgo As DataSet = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(dr("valorRiesgoInherente"), Me.IdEmpresa)
            For Each drriesgo As DataRow In dsriesgo.Tables(0).Rows
                ' Every returned row overwrites the same columns, so the last row wins, and no
                ' rows leaves them unchanged. Value 12 with description D gives "12-D".
                dr("RiesgoInherente") = dr("valorRiesgoInherente") & "-" & drriesgo("descripcionRiesgoInherente")
                ' Column lookups on a DataRow ignore case, so this colorNivel value is the
                ' ColorNivel read later for the inherent bar's color.
                dr("colorNivel") = drriesgo("colorNivel")
            Next

            ' Only the protection text is copied. The residual color ColorNivelRR is not updated
            ' and keeps its value from the query.
            Dim dsProteccion As DataSet = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(dr("valorProteccion"), Me.IdEmpresa)
            For Each drProteccion As DataRow In dsProteccion.Tables(0).Rows
                dr("proteccionExistente") = drProteccion("proteccionExistente")

            Next
        Next

        Dim ChartSeries1 As New ChartSeries()
        ChartSeries1.Type = ChartSeriesType.Bar
        Dim ChartSeries2 As New ChartSeries()
        ChartSeries2.Type = ChartSeriesType.Bar

        For Each drconsolidadoProteccionExistente As DataRow In dsConsolidadoProteccionExistente.Tables(0).Rows
            Dim CSI As New ChartSeriesItem()
            ' The Spanish level names map to Red, Yellow, Green and Orange. Both arrays are
            ' identical, so the main and second fill colors match, and an unknown name leaves the
            ' item's default fill.
            If drconsolidadoProteccionExistente("ColorNivel") = "rojo" Then
                CSI.Appearance.FillStyle.MainColor = coloresinherente(0)
                CSI.Appearance.FillStyle.SecondColor = coloresresidual(0)
            End If
            If drconsolidadoProteccionExistente("ColorNivel") = "amarillo" Then
                CSI.Appearance.FillStyle.MainColor = coloresinherente(1)
                CSI.Appearance.FillStyle.SecondColor = coloresresidual(1)
            End If

            If drconsolidadoProteccionExistente("ColorNivel") = "verde" Then
                CSI.Appearance.FillStyle.MainColor = coloresinherente(2)
                CSI.Appearance.FillStyle.SecondColor = coloresresidual(2)
            End If
            If drconsolidadoProteccionExistente("ColorNivel") = "naranja" Then
                CSI.Appearance.FillStyle.MainColor = coloresinherente(3)
                CSI.Appearance.FillStyle.SecondColor = coloresresidual(3)
            End If


            Dim CSI2 As New ChartSeriesItem()
            If drconsolidadoProteccionExistente("ColorNivelRR") = "rojo" Then
                CSI2.Appearance.FillStyle.MainColor = coloresinherente(0)
                CSI2.Appearance.FillStyle.SecondColor = coloresresidual(0)
            End If
            If drconsolidadoProteccionExistente("ColorNivelRR") = "amarillo" Then
                CSI2.Appearance.FillStyle.MainColor = coloresinherente(1)
                CSI2.Appearance.FillStyle.SecondColor = coloresresidual(1)
            End If

            If drconsolidadoProteccionExistente("ColorNivelRR") = "verde" Then
                CSI2.Appearance.FillStyle.MainColor = coloresinherente(2)
                CSI2.Appearance.FillStyle.SecondColor = coloresresidual(2)
            End If
            If drconsolidadoProteccionExistente("ColorNivelRR") = "naranja" Then
                CSI2.Appearance.FillStyle.MainColor = coloresinherente(3)
                CSI2.Appearance.FillStyle.SecondColor = coloresresidual(3)
            End If

            ' The inherent bar goes in the first series and the residual bar in the second, so
            ' each area shows two adjacent bars under one label.
            CSI.YValue = drconsolidadoProteccionExistente("valorRiesgoInherente")
            CSI2.YValue = drconsolidadoProteccionExistente("valorRiesgoresidual")

            ChartSeries1.AddItem(CSI)
            ChartSeries2.AddItem(CSI2)
            ' Labels are added in the same order as the items, which keeps label n aligned with
            ' bar pair n.
            Me.Chart1.PlotArea.XAxis.AddItem("RI RR (" & drconsolidadoProteccionExistente("idArea") & ")")

        Next

        ' With autoscale off, the axis shows the labels added above instead of generated numeric
        ' ticks.
        Me.Chart1.PlotArea.XAxis.AutoScale = False


        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Left
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0
        Me.Chart1.PlotArea.XAxis.AutoScale = False

        Me.Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.[True]
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' Series are attached only after all their items have been added.
        Me.Chart1.Series.Add(ChartSeries1)
        Me.Chart1.Series.Add(ChartSeries2)


    End Sub


End Class
