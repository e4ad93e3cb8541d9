' Builds a Telerik bar chart of evaluation percentages per criterion for one company and study.
' Callers set IdEmpresa and IdEstudio, and each setter copies its value into the report parameter
' of the same name. When the chart asks for data, Chart1_NeedDataSource reads those parameters
' back from the processing report, queries the data-access object, and adds one bar and one x-axis
' label for each returned row. The bars are then recolored from a fixed nine-entry palette, which
' cycles when there are more rows. Three shared functions return localized caption strings from
' the resource file.
Partial Public Class GraficaEvaluacionCriterio
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()

    End Sub

    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeO
    End Function

    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.CriterioCobit
    End Function

    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function
#Region "Propiedades"

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' The report parameter is written before the backing field, so the value reaches
            ' rendering through ReportParameters. The chart code reads parameters, never these
            ' fields.
            InicializarEmpresa(Value)
            _idEmpresa = Value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)
            InicializarEstudio(Value)
            _idEstudio = Value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal Value As Integer)
            InicializarEstudioArea(Value)
            _idEstudioArea = Value
        End Set
    End Property

    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
#End Region


    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The sender is the processing-time chart, and its Report supplies the parameter values
        ' set at run time rather than the design-time definitions.
        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim reportprocessing As Telerik.Reporting.Processing.Report = processingChart.Report
        ' Both ids arrive as strings. The company id must parse as an integer at the CInt call
        ' below or the call throws, while the study id is passed through as text.
        Dim idEstudio As String = reportprocessing.Parameters("IdEstudio").ToString()
        Dim idEmpresa As String = reportprocessing.Parameters("IdEmpresa").ToString()


        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.Legend.Visible = False

        ' The series is built locally and attached only at the end, after its items and colors are
        ' set.
        Dim seriesGrafico As New Telerik.Reporting.Charting.ChartSeries()

        'Limpiar el Grafico antes de graficar nuevamente
        Chart1.Series.Clear()
        ' Clearing the series and axis items keeps a repeated NeedDataSource call from stacking
        ' the bars and labels of an earlier run onto this one.
        Chart1.PlotArea.XAxis.Clear()

        seriesGrafico.Name = ""

        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        ' Inicializa la serie de tipo bar (grafico de barras verticales)
        seriesGrafico.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        ' These are series-wide defaults; the loop below overrides the fill of every item.
        seriesGrafico.Appearance.FillStyle.MainColor = Drawing.Color.LightBlue
        seriesGrafico.Appearance.FillStyle.SecondColor = Drawing.Color.Blue

        seriesGrafico.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        seriesGrafico.Appearance.TextAppearance.TextProperties.Color = Drawing.Color.Black
        seriesGrafico.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim dao As New AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit()
        Dim ds As DataSet = dao.ResultadoEvaluacion(CInt(idEmpresa), idEstudio)

        ' Each row adds one bar and one axis label in the same order, so the nth label names the
        ' nth bar. An empty table gives an empty chart. The rows must carry Porcentaje and
        ' idCriterio columns.
        For Each dr As DataRow In ds.Tables(0).Rows
            seriesGrafico.AddItem(dr("Porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(dr("idCriterio"))
        Next

        'Color del grafico
        Dim color As Integer = 0

        Dim arrColor() As Drawing.Color = New Drawing.Color() _
         {Drawing.Color.PaleGreen, Drawing.Color.LightYellow, Drawing.Color.LightBlue, Drawing.Color.OrangeRed, Drawing.Color.Plum,
         Drawing.Color.Lavender, Drawing.Color.Beige, Drawing.Color.GhostWhite, Drawing.Color.SeaGreen}
        Dim arrGradient() As Drawing.Color = New Drawing.Color() _
         {Drawing.Color.MediumSeaGreen, Drawing.Color.Yellow, Drawing.Color.DodgerBlue, Drawing.Color.Orange, Drawing.Color.Orchid,
          Drawing.Color.Gray, Drawing.Color.Khaki, Drawing.Color.CadetBlue, Drawing.Color.LightSeaGreen}

        ' The index is reset before use once it passes 8, so the palette repeats every nine bars.
        ' With eleven rows, bars 0–8 take colors 0–8, bar 9 takes color 0 and bar 10 takes color
        ' 1.
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In seriesGrafico.Items
            'Cambio de colores en el grafico    
            If color > 8 Then
                color = 0
            End If
            item.Appearance.FillStyle.MainColor = arrColor(color)
            item.Appearance.FillStyle.SecondColor = arrGradient(color)
            color = color + 1
        Next

        ' With AutoScale off, the axis shows the criterion labels added in the loop instead of
        ' generated ticks.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = CType(0, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Drawing.Color.Black

        ' The series is added last, so the chart receives it fully populated and styled.
        Chart1.Series.Add(seriesGrafico)
    End Sub

End Class
