' Builds a bar chart of percentages per attention state for one study, filtered by responsibility
' type and follow-up type. The three properties copy each assigned value into the report parameter
' of the same name. The chart's NeedDataSource handler later reads those parameters back from the
' processing report, so callers must set them before rendering. The handler styles one bar series
' and loads rows from the data access object. It rounds each percentage to two decimals, adds one
' bar and one axis label per row, colors the bars from two nine-color palettes, and then attaches
' the series to the chart.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Partial Public Class ReporteGraficaPorcentajesEstadoImplantacionPruebas


#Region "parametro"
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The setter writes the report parameter first, since that is what the chart handler
            ' reads. The private field only backs the getter.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property

    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    Private _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

#End Region
    Public Sub New()
        ' This call is required by the Telerik Report Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Both shared functions return localized text from the resource file.
    ''' </summary>
    Public Shared Function PM() As String
        Return My.Resources.Idioma.Porcentaje
    End Function
    Public Shared Function EstadoRecomendaciones() As String
        Return My.Resources.Idioma.EstadoRecomendaciones
    End Function
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Dim processingChart As Processing.Chart = CType(sender, Processing.Chart)

        Dim report As Processing.Report = processingChart.Report

        ' Values come from the processing report at render time, not from the backing fields.
        ' IdEstudio is converted with CInt for the query, so a non-numeric value throws there.
        Dim IdEstudio As String = report.Parameters("IdEstudio").ToString()
        Dim TipoResponsabilidad As String = report.Parameters("TipoResponsabilidad").ToString()
        Dim TipoSeguimiento As String = report.Parameters("TipoSeguimiento").ToString()

        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        ' With a single unnamed series the legend is hidden, so its bottom position only matters
        ' if it is shown again.
        Chart1.Legend.Visible = False
        'Setup series
        Dim series1 As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries

        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        series1.Name = ""

        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        series1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar


        series1.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        series1.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue


        series1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Center
        series1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        series1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside


        Dim objeDaoIndicadores As New audDaoEjecucionSeguimiento

        ' The first table must contain the porcentaje and EstadoAtencion columns. An empty table
        ' leaves the chart with no bars.
        Dim ds As DataSet = objeDaoIndicadores.ReporteGraficaEstadisticaEstadoRecomendacionesPruebas(CInt(IdEstudio), TipoResponsabilidad, TipoSeguimiento)

        For Each r As System.Data.DataRow In ds.Tables(0).Rows

            ' Formatting to "#,##0.00" and converting back rounds to two decimals, so 33.3333
            ' becomes "33.33" and then 33.33. The row value is overwritten with the rounded number
            ' before it is plotted.
            r("porcentaje") = CDec(Format(r("porcentaje"), "#,##0.00"))

            series1.AddItem(r("porcentaje"))

            ' Axis labels are added in the same order as the bars, so label i names bar i.
            Chart1.PlotArea.XAxis.AddItem(r("EstadoAtencion"))

        Next
        Dim Indice As Integer = 0

        'Paleta original
        Dim Paleta1() As Color = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}

        'paleta 2 de colores de verdes para amarillos para azules
        Dim Paleta2() As Color = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        ' Each bar gets a gradient from the two palettes at the same index. The index wraps after
        ' 8, so the tenth bar reuses the first pair (PaleGreen to MediumSeaGreen).
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In series1.Items

            If Indice > 8 Then
                Indice = 0
            End If
            item.Appearance.FillStyle.MainColor = Paleta1(Indice)
            item.Appearance.FillStyle.SecondColor = Paleta2(Indice)
            Indice = Indice + 1
        Next
        ' Auto scaling is off so the axis keeps the manually added state labels. The labels are
        ' placed at a fixed vertical offset of 5 with no rotation.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is added last, after all its items and colors are set.
        Chart1.Series.Add(series1)
    End Sub

End Class
