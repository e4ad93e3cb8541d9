Imports Telerik.Reporting
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting.Styles
Imports System.Drawing


''' <summary>
''' Report showing one bar per site with its compliance percentage for a given empresa, estudio,
''' etapa and area.
''' </summary>
Public Class ReporteGraficaSitiosCumplimientoPorAreaySitio
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DetailSection1 holds the chart, the rotated caption at its left and the caption under it.
    ''' All three are placed in InitializeComponent, and the section's height of about 8.67 cm fits
    ''' the chart's 7.8 cm plus the lower text box.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    ''' <summary>
    ''' txtTitulo is turned 270 degrees, has the chart's 7.8 cm height and sits just left of the
    ''' chart, so the text from PC() reads upward as a vertical axis caption.
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox1 sits under the chart with nearly the same width and left edge, and shows the text
    ''' from Sitios() as the caption for the site axis.
    ''' </summary>
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox

    Private Sub InitializeComponent()
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaSitiosCumplimientoPorAreaySitio))
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle
        Dim corners3 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins
        Dim corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.Chart1 = New Telerik.Reporting.Chart
        Me.txtTitulo = New Telerik.Reporting.TextBox
        Me.TextBox1 = New Telerik.Reporting.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(8.667724609375R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.Chart1, Me.txtTitulo, Me.TextBox1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        ChartPaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = ChartPaddings1
        Me.Chart1.BitmapResolution = 96.0!
        ChartMarginsTitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = ChartMarginsTitle1
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8201058506965637R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        corners3.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Round
        corners3.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Round
        corners3.RoundSize = 6
        corners3.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Round
        corners3.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Round
        Me.Chart1.PlotArea.Appearance.Corners = corners3
        ChartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = ChartMargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Solid
        Me.Chart1.PlotArea.Appearance.FillStyle.GammaCorrection = False
        Me.Chart1.PlotArea.Appearance.FillStyle.MainColor = System.Drawing.Color.White
        Me.Chart1.PlotArea.Appearance.Position.Auto = False
        Me.Chart1.PlotArea.Appearance.Position.X = 42.4!
        Me.Chart1.PlotArea.Appearance.Position.Y = 14.7!
        Me.Chart1.PlotArea.EmptySeriesMessage.Appearance.Visible = True
        Me.Chart1.PlotArea.EmptySeriesMessage.Visible = True
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.DimGray
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Border.Width = 2.0!
        corners2.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = corners2
        Me.Chart1.PlotArea.XAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.Black
        Me.Chart1.PlotArea.YAxis.Appearance.MinorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.Appearance.MinorTick.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.046889305114746R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10582010447978973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtTitulo.Value = "=PC()"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.820106029510498R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.147289276123047R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox1.Value = "=Sitios()"
        '
        'ReporteGraficaSitiosCumplimientoPorAreaySitio
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        reportParameter4.Name = "IdEstudio"
        reportParameter4.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "IdEtapa"
        reportParameter3.Name = "IdEstudioArea"
        reportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportParameter4)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter3)
        Me.ReportParameters.Add(reportParameter1)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter has to be set here, because the chart reads only report parameters
            ' when it renders.
            InicializarEmpresa(value)
            ' The report parameter is written before the backing field, so if writing the
            ' parameter throws, the field keeps its old value.
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' The name must match the parameter added in InitializeComponent, so this only works after the
    ''' constructor has run.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub


    ''' <summary>
    ''' In InitializeComponent the IdEtapa parameter gets no Type, while the other three parameters
    ''' are set to Integer.
    ''' </summary>
    Private _idEtapa As String
    ''' <summary>
    ''' IdEtapa is held as text, unlike the integer ids.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' PC and Sitios are called by name from the text box expressions "=PC()" and "=Sitios()", so
    ''' renaming them breaks those expressions.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeCumpliControles
    End Function


    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    ''' <summary>
    ''' Runs at render time with the processing chart as sender, not the Chart1 definition. The
    ''' parameters are read from that chart's report instance. Each call builds the single bar
    ''' series and the X axis labels again from the query result.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim report As Telerik.Reporting.Processing.Report = processingChart.Report

        Dim NombreEmpresa, NombreEstudio, etapa, estudioArea As String

        ' The chart reads the report parameters, not the backing fields, and passes their text
        ' forms in the order estudio, etapa, empresa, area.
        NombreEstudio = report.Parameters("IdEstudio").ToString
        NombreEmpresa = report.Parameters("IdEmpresa").ToString
        etapa = report.Parameters("IdEtapa").ToString
        estudioArea = report.Parameters("IdEstudioArea").ToString

        ' The legend is placed on the right but hidden, so the unnamed single series shows no
        ' legend entry.
        Chart1.Legend.Appearance.Position.AlignedPosition = AlignedPositions.Right
        Chart1.Legend.Visible = False


        Dim serieEvaluacion As New ChartSeries
        ' Clearing drops any series and axis items left from an earlier render before new ones are
        ' added.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        ' An empty name is enough here because the legend that would show it is hidden.
        serieEvaluacion.Name = ""

        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()


        ' Bar type gives one vertical bar per item added in the row loop below.
        serieEvaluacion.Type = ChartSeriesType.Bar

        ' The colour loop below gives every item its own main and second colour, and on each bar
        ' these take the place of the series colours.
        serieEvaluacion.Appearance.FillStyle.MainColor = Color.LightBlue
        serieEvaluacion.Appearance.FillStyle.SecondColor = Color.Blue

        serieEvaluacion.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Bottom

        serieEvaluacion.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieEvaluacion.Appearance.LabelAppearance.LabelLocation = Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Auto


        Dim audResultados As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporAreaSitio()
        ' The first table of the returned data set must have the columns "porcentajecumplimiento"
        ' and "idSitio", because the loop reads them by those names.
        Dim dsResultadosporArea As System.Data.DataSet = audResultados.ResultadosResumenporSitio(NombreEstudio, etapa, NombreEmpresa, estudioArea)


        ' Each row adds one bar and one axis label in the same order, so labels pair with bars by
        ' position. Only the first table is read. With no rows, no bars are added and the plot
        ' area's empty-series message shows.
        For Each fila As DataRow In dsResultadosporArea.Tables(0).Rows
            ' The percentage cell becomes the height of the bar.
            serieEvaluacion.AddItem(fila("porcentajecumplimiento"))
            ' The site id becomes the axis label at the same position as the bar just added.
            Chart1.PlotArea.XAxis.AddItem(fila("idSitio"))

        Next

        ' contadersie indexes both colour arrays in step, so bar n gets colores(n mod 9) as main
        ' colour and colores2(n mod 9) as second colour. For example, bar index 3 gets OrangeRed
        ' and Orange.
        Dim contadersie As Integer = 0
        Dim colores = New System.Drawing.Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim colores2 = New System.Drawing.Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        For Each item As ChartSeriesItem In serieEvaluacion.Items
            ' Both colour arrays hold nine entries, so the index wraps after 8: the tenth bar
            ' (index 9) reuses PaleGreen and MediumSeaGreen. Growing either array means changing
            ' this limit and keeping both arrays the same length.
            If contadersie > 8 Then
                contadersie = 0
            End If
            item.Appearance.FillStyle.MainColor = colores(contadersie)
            item.Appearance.FillStyle.SecondColor = colores2(contadersie)
            contadersie = contadersie + 1
        Next


        ' With AutoScale off, the axis shows only the items added in the row loop rather than
        ' generated ticks, so each site id stays under its own bar.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Left
        ' Turning off automatic positioning lets the left alignment and Y = 5 take effect, and a
        ' rotation of 0 keeps the site ids horizontal.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.Auto
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The series is added last, after all its items and colours are set and after the earlier
        ' clears, so the chart renders exactly this one series.
        Chart1.Series.Add(serieEvaluacion)

    End Sub


End Class
