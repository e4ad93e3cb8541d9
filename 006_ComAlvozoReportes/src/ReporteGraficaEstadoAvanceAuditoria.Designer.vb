Partial Class ReporteGraficaEstadoAvanceAuditoria
    Inherits Telerik.Reporting.Report
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent() 
		Dim chartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaEstadoAvanceAuditoria))
		Dim chartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
		Dim cornerTypes1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
		Dim chartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
		Dim cornerTypes2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
		Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
		Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
		Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
		Me.DetailSection1 = New Telerik.Reporting.DetailSection()
		Me.TextBox1 = New Telerik.Reporting.TextBox()
		Me.Chart1 = New Telerik.Reporting.Chart()
		Me.txtTitulo = New Telerik.Reporting.TextBox()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		' 
		' DetailSection1
		' 
		Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(8.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.Chart1, Me.txtTitulo})
		Me.DetailSection1.Name = "DetailSection1"
		' 
		' TextBox1
		' 
		Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8201058506965637R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.4002003669738770R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.80413275957107544R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
		Me.TextBox1.Style.Font.Italic = True
		Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Pt)
		Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
		Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
		Me.TextBox1.Value = "=Etapa()"
		' 
		' Chart1
		' 
		Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
		chartPaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
		Me.Chart1.Appearance.Dimensions.Paddings = chartPaddings1
		Me.Chart1.BitmapResolution = 96.0F
		chartMarginsTitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
		chartMarginsTitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), Telerik.Reporting.Charting.Styles.Unit)
		chartMarginsTitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), Telerik.Reporting.Charting.Styles.Unit)
		chartMarginsTitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), Telerik.Reporting.Charting.Styles.Unit)
		Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = chartMarginsTitle1
		Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = 2
		Me.Chart1.ChartTitle.Appearance.Visible = False
		Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
		Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0F)
		Me.Chart1.ChartTitle.Visible = False
		Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
		Me.Chart1.IntelligentLabelsEnabled = True
		Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
		Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0F)
		Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8201058506965637R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.990874241339043E-005R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Chart1.Name = "Chart1"
		Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
		cornerTypes1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Cut
		cornerTypes1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Cut
		cornerTypes1.RoundSize = 6
		cornerTypes1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Cut
		cornerTypes1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Cut
		Me.Chart1.PlotArea.Appearance.Corners = cornerTypes1
		chartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
		chartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
		chartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
		chartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
		Me.Chart1.PlotArea.Appearance.Dimensions.Margins = chartMargins1
		Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Solid
		Me.Chart1.PlotArea.Appearance.FillStyle.GammaCorrection = False
		Me.Chart1.PlotArea.Appearance.FillStyle.MainColor = System.Drawing.Color.White
		Me.Chart1.PlotArea.Appearance.Position.Auto = False
		Me.Chart1.PlotArea.Appearance.Position.X = 44.08F
		Me.Chart1.PlotArea.Appearance.Position.Y = 13.95F
		Me.Chart1.PlotArea.EmptySeriesMessage.Appearance.Visible = True
		Me.Chart1.PlotArea.EmptySeriesMessage.Visible = True
		Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.DimGray
		Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Width = 0F
		Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Border.Width = 2F
		cornerTypes2.RoundSize = 4
		Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = cornerTypes2
		Me.Chart1.PlotArea.XAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Bold)
		Me.Chart1.PlotArea.YAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.Black
		Me.Chart1.PlotArea.YAxis.Appearance.MinorGridLines.Width = 0F
		Me.Chart1.PlotArea.YAxis.Appearance.MinorTick.Width = 0F
		Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Bold)
		Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Bold)
		Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.3998999595642090R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
		' 
		' txtTitulo
		' 
		Me.txtTitulo.Angle = 270R
		Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.17291599512100220R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.txtTitulo.Name = "txtTitulo"
		Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.64699000120162960R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.4000000953674316R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
		Me.txtTitulo.Style.Font.Bold = False
		Me.txtTitulo.Style.Font.Italic = False
		Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Pt)
		Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
		Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
		Me.txtTitulo.Value = "=Horas()"
		' 
		' ReporteGraficaEstadoAvanceAuditoria
		' 
		Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
		Me.PageSettings.Landscape = False
		Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
		reportParameter1.Name = "IdEtapa"
		reportParameter2.Name = "IdEstudio"
		reportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
		reportParameter3.Name = "IdEmpresa"
		reportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
		Me.ReportParameters.Add(reportParameter1)
		Me.ReportParameters.Add(reportParameter2)
		Me.ReportParameters.Add(reportParameter3)
		Me.Style.BackgroundColor = System.Drawing.Color.White
		Me.Width = New Telerik.Reporting.Drawing.Unit(15.5000009536743160R, Telerik.Reporting.Drawing.UnitType.Cm)
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub
End Class
