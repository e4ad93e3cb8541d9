Option Strict Off
Imports telerik.reporting
Imports telerik.reporting.drawing
Partial Class GraficaEvaluacionAreaMotivo
    Inherits telerik.reporting.Report
    Friend WithEvents PageHeaderSection1 As telerik.reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As telerik.reporting.DetailSection
    Friend WithEvents PageFooterSection1 As telerik.reporting.PageFooterSection
    Friend WithEvents Chart1 As telerik.reporting.Chart
    Friend WithEvents txtTitulo As telerik.reporting.TextBox
    Friend WithEvents TextBox1 As telerik.reporting.TextBox
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraficaEvaluacionAreaArea))
        Dim chartmarginstitle1 As telerik.reporting.Charting.Styles.ChartMarginsTitle = New telerik.reporting.Charting.Styles.ChartMarginsTitle
        Dim chartpaddings1 As telerik.reporting.Charting.Styles.ChartPaddings = New telerik.Reporting.Charting.Styles.ChartPaddings
        Dim corners1 As telerik.reporting.Charting.Styles.Corners = New telerik.reporting.Charting.Styles.Corners
        Dim chartmargins1 As telerik.reporting.Charting.Styles.ChartMargins = New telerik.reporting.Charting.Styles.ChartMargins
        Dim corners2 As telerik.reporting.Charting.Styles.Corners = New telerik.reporting.Charting.Styles.Corners
        Dim reportparameter1 As telerik.reporting.ReportParameter = New telerik.reporting.ReportParameter
        Dim reportparameter2 As telerik.reporting.ReportParameter = New telerik.reporting.ReportParameter
        Dim reportparameter3 As telerik.reporting.ReportParameter = New telerik.reporting.ReportParameter
        Dim reportparameter4 As telerik.reporting.ReportParameter = New telerik.reporting.ReportParameter
        Me.PageHeaderSection1 = New telerik.reporting.PageHeaderSection
        Me.DetailSection1 = New telerik.reporting.DetailSection
        Me.Chart1 = New telerik.reporting.Chart
        Me.txtTitulo = New telerik.reporting.TextBox
        Me.TextBox1 = New telerik.reporting.TextBox
        Me.PageFooterSection1 = New telerik.reporting.PageFooterSection
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New telerik.reporting.Drawing.Unit(0.13227513432502747, telerik.reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New telerik.reporting.Drawing.Unit(8.6677246093750000, telerik.reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New telerik.reporting.ReportItemBase() {Me.Chart1, Me.txtTitulo, Me.TextBox1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        chartpaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = chartpaddings1
        Me.Chart1.BitmapResolution = 96.0!
        chartmarginstitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), telerik.Reporting.Charting.Styles.Unit)
        chartmarginstitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), telerik.Reporting.Charting.Styles.Unit)
        chartmarginstitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), telerik.Reporting.Charting.Styles.Unit)
        chartmarginstitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = chartmarginstitle1
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New telerik.reporting.Drawing.PointU(New telerik.reporting.Drawing.Unit(0.8201058506965637, telerik.reporting.Drawing.UnitType.Cm), New telerik.reporting.Drawing.Unit(0.06772490590810776, telerik.reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        corners1.BottomLeft = telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.BottomRight = telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.RoundSize = 6
        corners1.TopLeft = telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.TopRight = telerik.Reporting.Charting.Styles.CornerType.Square
        Me.Chart1.PlotArea.Appearance.Corners = corners1
        chartmargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), telerik.Reporting.Charting.Styles.Unit)
        chartmargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), telerik.Reporting.Charting.Styles.Unit)
        chartmargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), telerik.Reporting.Charting.Styles.Unit)
        chartmargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = chartmargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = telerik.Reporting.Charting.Styles.FillType.Solid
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
        Me.Chart1.Size = New telerik.reporting.Drawing.SizeU(New telerik.reporting.Drawing.Unit(14.046889305114746, telerik.reporting.Drawing.UnitType.Cm), New telerik.reporting.Drawing.Unit(7.8000001907348633, telerik.reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New telerik.reporting.Drawing.PointU(New telerik.reporting.Drawing.Unit(0.10582010447978973, telerik.reporting.Drawing.UnitType.Cm), New telerik.reporting.Drawing.Unit(0.06772490590810776, telerik.reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New telerik.reporting.Drawing.SizeU(New telerik.reporting.Drawing.Unit(0.6469900012016296, telerik.reporting.Drawing.UnitType.Cm), New telerik.reporting.Drawing.Unit(7.8000001907348633, telerik.reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New telerik.reporting.Drawing.Unit(12.0R, telerik.reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = telerik.reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = telerik.reporting.Drawing.VerticalAlign.Middle
        Me.txtTitulo.Value = "=PC()"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New telerik.reporting.Drawing.PointU(New telerik.reporting.Drawing.Unit(0.82010602951049805, telerik.reporting.Drawing.UnitType.Cm), New telerik.reporting.Drawing.Unit(8.1472892761230469, telerik.reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New telerik.reporting.Drawing.SizeU(New telerik.reporting.Drawing.Unit(14.041270256042480, telerik.reporting.Drawing.UnitType.Cm), New telerik.reporting.Drawing.Unit(0.5203354358673096, telerik.reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New telerik.reporting.Drawing.Unit(12.0R, telerik.reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = telerik.reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = telerik.reporting.Drawing.VerticalAlign.Middle
        Me.TextBox1.Value = "=Sitios()"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New telerik.reporting.Drawing.Unit(0.13227513432502747, telerik.reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'GraficaEvaluacionAreaMotivo
        '
        Me.Items.AddRange(New telerik.reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New telerik.reporting.Drawing.Unit(2.5396826267242432, telerik.reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New telerik.reporting.Drawing.Unit(2.5396826267242432, telerik.reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New telerik.reporting.Drawing.Unit(2.5396826267242432, telerik.reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New telerik.reporting.Drawing.Unit(2.5396826267242432, telerik.reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        reportparameter1.Name = "IdEstudio"
        reportparameter1.Type = telerik.reporting.ReportParameterType.[Integer]
        reportparameter2.Name = "IdEtapa"
        reportparameter3.Name = "IdEstudioArea"
        reportparameter3.Type = telerik.reporting.ReportParameterType.[Integer]
        reportparameter4.Name = "IdEmpresa"
        reportparameter4.Type = telerik.reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportparameter1)
        Me.ReportParameters.Add(reportparameter2)
        Me.ReportParameters.Add(reportparameter3)
        Me.ReportParameters.Add(reportparameter4)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
