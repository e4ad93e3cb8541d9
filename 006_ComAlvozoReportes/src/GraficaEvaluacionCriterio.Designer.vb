Partial Class GraficaEvaluacionCriterio
    Inherits Telerik.Reporting.Report

    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim Corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim Corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraficaEvaluacionCriterio))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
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
        Corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners1.RoundSize = 6
        Corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Me.Chart1.PlotArea.Appearance.Corners = Corners1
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
        Corners2.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = Corners2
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
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'GraficaEvaluacionCriterio
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[String]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[String]
        ReportParameter3.Name = "IdEstudioArea"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
End Class
