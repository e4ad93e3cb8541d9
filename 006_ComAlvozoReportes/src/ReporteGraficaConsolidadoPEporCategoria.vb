' Builds a Telerik bar chart that compares inherent and residual risk for each risk category of
' one study. When the chart asks for data, the NeedDataSource handler loads the consolidated
' category rows for IdEstudio. It fills each row with audit finding ids, the inherent risk label
' and color, and the existing protection text, using lookups scoped by IdEmpresa, and then turns
' the same rows into two bar series. IdEstudio and IdEmpresa must therefore be set before
' rendering, while IdEtapa is stored but not read here. The shared functions return localized
' captions from the project resources.
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting.Styles
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Processing
Imports System.Drawing.Printing
Imports Telerik.Reporting.Data
Imports Com.Alvozo.AccesoDatosImpl
Partial Public Class ReporteGraficaConsolidadoPEporCategoria
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _idEtapa As Integer

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' IdEtapa is exposed as a String but kept in an Integer field, so each assignment converts the
    ''' text to a number and a non-numeric value fails that conversion.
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

        ' This call is required by the Telerik Report Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each shared function returns one localized string from the project resources, so the
    ''' captions follow the resource culture in effect.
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
    ''' Runs when Chart1 needs data. It enriches the rows of the consolidated table in place, then
    ''' reads those same rows back to build the bars, so the first loop must finish before any
    ''' series is built. The legend is hidden, so only the bar colors and axis labels carry meaning.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As EventArgs) Handles Chart1.NeedDataSource
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = AlignedPositions.Bottom
        Me.Chart1.Legend.Visible = False
        Dim colores() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        Dim colorTexto() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        Dim serie As ChartSeries

        Dim serieRR As ChartSeries
        Dim rptConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        ' Only the first table of this result is used, and both loops below walk it.
        Dim dsConsolidadoProteccionExistente As DataSet = rptConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio, "")
        Dim daoEstudioAmenaza As New SistemaGestionRiesgos.DaoEstudioAmenaza()
        For Each dr As DataRow In dsConsolidadoProteccionExistente.Tables(0).Rows
            ' Each finding id is appended to Hallazgo followed by a comma and a space, so ids 4
            ' and 9 add "4, 9, " after any text already in the column. With no findings the column
            ' is set to an empty string.
            Dim dsHallazgos As DataSet = rptConsolidadoProteccionExistente.CategoriasConHallazgosAuditoria(IdEstudio, dr("idCategoriaRiesgo"))
            If dsHallazgos.Tables(0).Rows.Count > 0 Then
                Dim i As Integer = 1
                For Each d As DataRow In dsHallazgos.Tables(0).Rows
                    dr("Hallazgo") = dr("Hallazgo") & d("idHallazgo") & ", "
                    i += 1
                Next
            Else
                dr("Hallazgo") = ""
            End If
            ' Every returned row overwrites RiesgoInherente and colorNivel, so the last row wins,
            ' and with no rows the columns keep what the query returned. The label joins value and
            ' description, so 12 and description D give "12-D".
            Dim valoresintervalos As DataSet = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(dr("valorRiesgoInherente"), IdEmpresa)
            For Each drValorInt As DataRow In valoresintervalos.Tables(0).Rows
                dr("RiesgoInherente") = dr("valorRiesgoInherente") & "-" & drValorInt("descripcionRiesgoInherente")
                dr("colorNivel") = drValorInt("colorNivel")
            Next

            ' As above, the last returned row decides proteccionExistente, and an empty result
            ' leaves the column unchanged.
            Dim dsValorProteccion = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(dr("valorProteccion"), IdEmpresa)
            For Each rdd As DataRow In dsValorProteccion.Tables(0).Rows
                dr("proteccionExistente") = rdd("proteccionExistente")
            Next

        Next
        ' Both series are bars with black labels placed outside the end of each bar. Clearing the
        ' series and axis items first keeps a repeated data request from stacking old bars and
        ' labels.
        serie = New ChartSeries
        serie.Type = ChartSeriesType.Bar

        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serie.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Right
        serie.Appearance.TextAppearance.TextProperties.Color = Color.Black

        serie.Appearance.LabelAppearance.LabelLocation = StyleSeriesItemLabel.ItemLabelLocation.LabelLocationOutsideEnd

        serieRR = New ChartSeries
        serieRR.Type = ChartSeriesType.Bar

        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serieRR.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Right
        serieRR.Appearance.TextAppearance.TextProperties.Color = Color.Black

        serieRR.Appearance.LabelAppearance.LabelLocation = StyleSeriesItemLabel.ItemLabelLocation.LabelLocationOutsideEnd

        ' This second pass gives each category one inherent bar, one residual bar and one axis
        ' label. ColorNivel is read here after colorNivel was written above, and DataTable falls
        ' back to a case-insensitive name match when no column name matches exactly.
        For Each dr As DataRow In dsConsolidadoProteccionExistente.Tables(0).Rows
            Dim serieItem As New ChartSeriesItem
            ' A color name outside the four checked leaves the bar with its default fill.
            If dr("ColorNivel") = "rojo" Then
                serieItem.Appearance.FillStyle.MainColor = colores(0)
                serieItem.Appearance.FillStyle.SecondColor = colorTexto(0)
            End If

            If dr("ColorNivel") = "amarillo" Then
                serieItem.Appearance.FillStyle.MainColor = colores(1)
                serieItem.Appearance.FillStyle.SecondColor = colorTexto(1)
            End If
            If dr("ColorNivel") = "verde" Then
                serieItem.Appearance.FillStyle.MainColor = colores(2)
                serieItem.Appearance.FillStyle.SecondColor = colorTexto(2)
            End If
            If dr("ColorNivel") = "naranja" Then
                serieItem.Appearance.FillStyle.MainColor = colores(3)
                serieItem.Appearance.FillStyle.SecondColor = colorTexto(3)
            End If

            ' ColorNivelRR is not touched by the first loop, so residual colors come straight from
            ' the query.
            Dim serieItemRR As New ChartSeriesItem
            If dr("ColorNivelRR") = "rojo" Then
                serieItemRR.Appearance.FillStyle.MainColor = colores(0)
                serieItemRR.Appearance.FillStyle.SecondColor = colorTexto(0)
            End If

            If dr("ColorNivelRR") = "amarillo" Then
                serieItemRR.Appearance.FillStyle.MainColor = colores(1)
                serieItemRR.Appearance.FillStyle.SecondColor = colorTexto(1)
            End If
            If dr("ColorNivelRR") = "verde" Then
                serieItemRR.Appearance.FillStyle.MainColor = colores(2)
                serieItemRR.Appearance.FillStyle.SecondColor = colorTexto(2)
            End If
            If dr("ColorNivelRR") = "naranja" Then
                serieItemRR.Appearance.FillStyle.MainColor = colores(3)
                serieItemRR.Appearance.FillStyle.SecondColor = colorTexto(3)
            End If


            ' Both Y values are converted implicitly from the row, so a DBNull in either column
            ' fails the conversion.
            serieItem.YValue = dr("valorRiesgoInherente")
            serieItemRR.YValue = dr("valorRiesgoresidual")

            serie.AddItem(serieItem)
            serieRR.AddItem(serieItemRR)
            ' One label is added per category even though two bars are added, so category 5 is
            ' labeled "RI RR (5)".
            Me.Chart1.PlotArea.XAxis.AddItem("RI RR (" & dr("idCategoriaRiesgo") & ")")

        Next

        ' AutoScale is turned off so the chart keeps the category labels added above instead of
        ' generating its own axis items.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.[True]
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The inherent series is added before the residual one, which sets the order of the two
        ' bars within each category.
        Me.Chart1.Series.Add(serie)
        Me.Chart1.Series.Add(serieRR)
    End Sub

End Class
