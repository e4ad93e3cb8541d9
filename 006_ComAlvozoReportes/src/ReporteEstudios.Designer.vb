Partial Class ReporteEstudios
    Inherits Telerik.Reporting.Report
    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteEstudios))
		Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
		Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection
		Me.DetailSection1 = New Telerik.Reporting.DetailSection
		Me.TextBox4 = New Telerik.Reporting.TextBox
		Me.TextBox6 = New Telerik.Reporting.TextBox
		Me.TextBox7 = New Telerik.Reporting.TextBox
		Me.TextBox11 = New Telerik.Reporting.TextBox
		Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection
		Me.TextBox19 = New Telerik.Reporting.TextBox
		Me.pageInfoTextBox = New Telerik.Reporting.TextBox
		Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection
		Me.txtTitulo = New Telerik.Reporting.TextBox
		Me.TextBox10 = New Telerik.Reporting.TextBox
		Me.TextBox9 = New Telerik.Reporting.TextBox
		Me.Shape3 = New Telerik.Reporting.Shape
		Me.Shape2 = New Telerik.Reporting.Shape
		Me.TextBox18 = New Telerik.Reporting.TextBox
		Me.TextBox13 = New Telerik.Reporting.TextBox
		Me.TextBox15 = New Telerik.Reporting.TextBox
		Me.TextBox3 = New Telerik.Reporting.TextBox
		Me.TextBox2 = New Telerik.Reporting.TextBox
		Me.TextBox1 = New Telerik.Reporting.TextBox
		Me.TextBox5 = New Telerik.Reporting.TextBox
		Me.TextBox8 = New Telerik.Reporting.TextBox
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'PageHeaderSection1
		'
		Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageHeaderSection1.Name = "PageHeaderSection1"
		'
		'DetailSection1
		'
		Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6003010869026184R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox4, Me.TextBox6, Me.TextBox7, Me.TextBox11})
		Me.DetailSection1.Name = "DetailSection1"
		'
		'TextBox4
		'
		Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.11123980581760406R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.00030033173970878124R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.98876029253005981R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000061988830566R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox4.Value = "=Fields.idEstudio"
		'
		'TextBox6
		'
		Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.3000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.6887593269348145R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000061988830566R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox6.Value = "=Fields.nombreEstudio"
		'
		'TextBox7
		'
		Me.TextBox7.Format = "{0:dd MMM yyyy}"
		Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.1001999378204346R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.00030033173970878124R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.9887601137161255R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000061988830566R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox7.Value = "=Fields.fechaCreacion"
		'
		'TextBox11
		'
		Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.988960266113281R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.00030033173970878124R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox11.Name = "TextBox11"
		Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.518877029418945R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000061988830566R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox11.Value = "=Fields.nombreAuditoria"
		'
		'PageFooterSection1
		'
		Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.90000051259994507R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox19, Me.pageInfoTextBox})
		Me.PageFooterSection1.Name = "PageFooterSection1"
		Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Double
		'
		'TextBox19
		'
		Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox19.Name = "TextBox19"
		Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox19.Value = "=Licencia()"
		'
		'pageInfoTextBox
		'
		Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.177778244018555R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.pageInfoTextBox.Name = "pageInfoTextBox"
		Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
		Me.pageInfoTextBox.StyleName = "PageInfo"
		Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
		'
		'ReportHeaderSection1
		'
		Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(5.7677245140075684R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.TextBox10, Me.TextBox9, Me.Shape3, Me.Shape2, Me.TextBox18, Me.TextBox13, Me.TextBox15, Me.TextBox3, Me.TextBox2, Me.TextBox1, Me.TextBox5, Me.TextBox8})
		Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
		Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
		Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
		'
		'txtTitulo
		'
		Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2380952388048172R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.8677248954772949R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.txtTitulo.Name = "txtTitulo"
		Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.861907005310059R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
		Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
		Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
		Me.txtTitulo.Value = "=ReporteAuditorias()"
		'
		'TextBox10
		'
		Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.0891604423522949R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.7613124847412109R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.0998001098632813R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox10.Value = "=NombreAuditoria()"
		'
		'TextBox9
		'
		Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.11123980581760406R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.7613115310668945R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.98876029253005981R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000020265579224R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox9.Value = "=Id()"
		'
		'Shape3
		'
		Me.Shape3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.05291005223989487R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.4677248001098633R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Shape3.Name = "Shape3"
		Me.Shape3.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
		Me.Shape3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.296297073364258R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19338639080524445R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Shape3.Style.LineWidth = New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Point)
		'
		'Shape2
		'
		Me.Shape2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0793650820851326R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.56772518157959R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Shape2.Name = "Shape2"
		Me.Shape2.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
		Me.Shape2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.296297073364258R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19338639080524445R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Shape2.Style.LineWidth = New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Point)
		'
		'TextBox18
		'
		Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2380952388048172R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0677247047424316R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox18.Name = "TextBox18"
		Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox18.Style.Font.Bold = True
		Me.TextBox18.StyleName = "PageInfo"
		Me.TextBox18.Value = "=FechaReporte() + "":"""
		'
		'TextBox13
		'
		Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.1114406585693359R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.367924690246582R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox13.Name = "TextBox13"
		Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(11.988560676574707R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox13.Style.Font.Bold = False
		Me.TextBox13.StyleName = "PageInfo"
		Me.TextBox13.Value = "=ModuloDato()"
		'
		'TextBox15
		'
		Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2333335280418396R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.367924690246582R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox15.Name = "TextBox15"
		Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.877906322479248R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox15.Style.Font.Bold = True
		Me.TextBox15.StyleName = "PageInfo"
		Me.TextBox15.Value = "=Modulo() + "":"""
		'
		'TextBox3
		'
		Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.1114406585693359R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6673957109451294R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(11.988560676574707R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox3.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
		'
		'TextBox2
		'
		Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2380952388048172R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6673957109451294R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox2.Style.Font.Bold = True
		Me.TextBox2.Value = "=NombreEmpresa() + "":"""
		'
		'TextBox1
		'
		Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.1114406585693359R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0677247047424316R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox1.Value = "=NOW().toString(""dd/MM/yyyy"")"
		'
		'TextBox5
		'
		Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.1002002954483032R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.7613115310668945R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.9887597560882568R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000020265579224R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox5.Value = "=Fecha()"
		'
		'TextBox8
		'
		Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.7613129615783691R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.4777774810791016R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox8.Value = "=TipoAuditoria()"
		'
		'ReporteEstudios
		'
		Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
		Me.PageSettings.Landscape = False
		Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
		ReportParameter1.Name = "IdEmpresa"
		ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
		Me.ReportParameters.Add(ReportParameter1)
		Me.Style.BackgroundColor = System.Drawing.Color.White
		Me.Width = New Telerik.Reporting.Drawing.Unit(16.507936477661133R, Telerik.Reporting.Drawing.UnitType.Cm)
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents Shape3 As Telerik.Reporting.Shape
    Friend WithEvents Shape2 As Telerik.Reporting.Shape
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
End Class
