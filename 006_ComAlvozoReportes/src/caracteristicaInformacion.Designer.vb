Imports Telerik.Reporting.Drawing

Partial Class CaracteristicaInformacion
    Inherits Telerik.Reporting.Report
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents Shape3 As Telerik.Reporting.Shape
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox40 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox41 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox42 As Telerik.Reporting.TextBox
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox

    Private Sub InitializeComponent()
        Dim reportParameter1 As Telerik.Reporting.ReportParameter
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaracteristicaInformacion))
        reportParameter1 = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.Shape3 = New Telerik.Reporting.Shape()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox40 = New Telerik.Reporting.TextBox()
        Me.TextBox41 = New Telerik.Reporting.TextBox()
        Me.TextBox42 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Unit(0.13227513432502747, UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Unit(0.6000998020172119, UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox6})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New PointU(New Unit(0.7999999523162842, UnitType.Cm), New Unit(0.00010030967678176239, UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New SizeU(New Unit(15.273547172546387, UnitType.Cm), New Unit(0.5999999046325684, UnitType.Cm))
        Me.TextBox6.Style.Font.Italic = False
        Me.TextBox6.Value = "=Fields.descripcionCriterio"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New PointU(New Unit(5.299999713897705, UnitType.Cm), New Unit(0.26772376894950867, UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New SizeU(New Unit(10.77354907989502, UnitType.Cm), New Unit(0.5999998450279236, UnitType.Cm))
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Value = "=Fields.nombreCriterio"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New PointU(New Unit(0.10000154376029968, UnitType.Cm), New Unit(0.26772376894950867, UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New SizeU(New Unit(3.8206348419189453, UnitType.Cm), New Unit(0.6000000238418579, UnitType.Cm))
        Me.TextBox7.Style.Font.Bold = True
        Me.TextBox7.Value = "=Caracteristica() + "": """
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Unit(0.8456026911735535, UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox12})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = BorderType.Double
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New PointU(New Unit(11.800000190734863, UnitType.Cm), New Unit(0.1456029713153839, UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New SizeU(New Unit(4.65482759475708, UnitType.Cm), New Unit(0.6000000238418579, UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New PointU(New Unit(0.07946521043777466, UnitType.Cm), New Unit(0.14560304582118988, UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New SizeU(New Unit(11.499798774719238, UnitType.Cm), New Unit(0.5388886332511902, UnitType.Cm))
        Me.TextBox12.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Unit(4.167725086212158, UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.Shape3, Me.TextBox11, Me.TextBox13, Me.TextBox1, Me.TextBox40, Me.TextBox41, Me.TextBox42})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = BackgroundRepeat.NoRepeat
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New PointU(New Unit(0.30000030994415283, UnitType.Cm), New Unit(3.2677249908447266, UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New SizeU(New Unit(15.996294021606445, UnitType.Cm), New Unit(0.5388886332511902, UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Unit(12.0, UnitType.Point)
        Me.txtTitulo.Style.TextAlign = HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteCaracteristica()"
        '
        'Shape3
        '
        Me.Shape3.Location = New PointU(New Unit(0.0, UnitType.Cm), New Unit(3.9677248001098633, UnitType.Cm))
        Me.Shape3.Name = "Shape3"
        Me.Shape3.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
        Me.Shape3.Size = New SizeU(New Unit(16.296297073364258, UnitType.Cm), New Unit(0.13227534294128418, UnitType.Cm))
        Me.Shape3.Style.LineWidth = New Unit(2.0, UnitType.Point)
        '
        'TextBox11
        '
        Me.TextBox11.Location = New PointU(New Unit(3.994709014892578, UnitType.Cm), New Unit(1.767724871635437, UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New SizeU(New Unit(12.078840255737305, UnitType.Cm), New Unit(0.5388886332511902, UnitType.Cm))
        Me.TextBox11.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New PointU(New Unit(3.994709014892578, UnitType.Cm), New Unit(2.5070130825042725, UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New SizeU(New Unit(5.399999618530273, UnitType.Cm), New Unit(0.4776495099067688, UnitType.Cm))
        Me.TextBox13.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New PointU(New Unit(0.10582010447978973, UnitType.Cm), New Unit(1.767724871635437, UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New SizeU(New Unit(3.814814805984497, UnitType.Cm), New Unit(0.538888692855835, UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = True
        Me.TextBox1.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox40
        '
        Me.TextBox40.Location = New PointU(New Unit(3.994709014892578, UnitType.Cm), New Unit(0.2677249610424042, UnitType.Cm))
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New SizeU(New Unit(3.8206348419189453, UnitType.Cm), New Unit(0.6000000238418579, UnitType.Cm))
        Me.TextBox40.Style.Font.Bold = True
        Me.TextBox40.StyleName = "PageInfo"
        Me.TextBox40.Value = "=Modulo() + "":"""
        '
        'TextBox41
        '
        Me.TextBox41.Location = New PointU(New Unit(7.815543174743652, UnitType.Cm), New Unit(0.2677249610424042, UnitType.Cm))
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New SizeU(New Unit(8.273445129394531, UnitType.Cm), New Unit(0.6000000238418579, UnitType.Cm))
        Me.TextBox41.Style.Font.Bold = False
        Me.TextBox41.StyleName = "PageInfo"
        Me.TextBox41.Value = "=ModuloDato()"
        '
        'TextBox42
        '
        Me.TextBox42.Location = New PointU(New Unit(0.10582010447978973, UnitType.Cm), New Unit(2.5070130825042725, UnitType.Cm))
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New SizeU(New Unit(3.814814805984497, UnitType.Cm), New Unit(0.4776492714881897, UnitType.Cm))
        Me.TextBox42.Style.Font.Bold = True
        Me.TextBox42.StyleName = "PageInfo"
        Me.TextBox42.Value = "=FechaReporte() + "":"""
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idCriterio")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Unit(0.6998996734619141, UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Unit(0.9677243232727051, UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox7, Me.TextBox2})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New PointU(New Unit(3.994709014892578, UnitType.Cm), New Unit(0.26772376894950867, UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New SizeU(New Unit(1.3050909042358398, UnitType.Cm), New Unit(0.6000000238418579, UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = True
        Me.TextBox2.Value = "=Fields.idCriterio"
        '
        'CaracteristicaInformacion
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Unit(2.539682626724243, UnitType.Cm)
        Me.PageSettings.Margins.Left = New Unit(2.539682626724243, UnitType.Cm)
        Me.PageSettings.Margins.Right = New Unit(2.539682626724243, UnitType.Cm)
        Me.PageSettings.Margins.Top = New Unit(2.539682626724243, UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportParameter1)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Unit(16.507936477661133, UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
