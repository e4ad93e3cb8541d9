Partial Class TecnicaAuditoria
    Inherits Telerik.Reporting.Report

    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.

#Region "Component Designer generated code"
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TecnicaAuditoria))
    Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
    Me.DetailSection1 = New Telerik.Reporting.DetailSection()
    Me.TextBox9 = New Telerik.Reporting.TextBox()
    Me.TextBox6 = New Telerik.Reporting.TextBox()
    Me.TextBox8 = New Telerik.Reporting.TextBox()
    Me.TextBox3 = New Telerik.Reporting.TextBox()
    Me.TextBox4 = New Telerik.Reporting.TextBox()
    Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
    Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
    Me.TextBox2 = New Telerik.Reporting.TextBox()
    Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
    Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
    Me.txtTitulo = New Telerik.Reporting.TextBox()
    Me.Shape3 = New Telerik.Reporting.Shape()
    Me.TextBox1 = New Telerik.Reporting.TextBox()
    Me.TextBox13 = New Telerik.Reporting.TextBox()
    Me.TextBox12 = New Telerik.Reporting.TextBox()
    Me.TextBox40 = New Telerik.Reporting.TextBox()
    Me.TextBox41 = New Telerik.Reporting.TextBox()
    Me.TextBox42 = New Telerik.Reporting.TextBox()
    Me.TextBox5 = New Telerik.Reporting.TextBox()
    Me.Group1 = New Telerik.Reporting.Group()
    Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
    Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
    Me.TextBox27 = New Telerik.Reporting.TextBox()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'DetailSection1
    '
    Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(2.2857134342193604R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox9, Me.TextBox6, Me.TextBox8, Me.TextBox3, Me.TextBox4})
    Me.DetailSection1.Name = "DetailSection1"
    '
    'TextBox9
    '
    Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2539680302143097R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.5238093137741089R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox9.Name = "TextBox9"
    Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.068883895874023R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox9.Value = "=Fields.descripcion"
    '
    'TextBox6
    '
    Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9236092567443848R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox6.Name = "TextBox6"
    Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.09523868560791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox6.Value = "=Detalle() + "": """
    '
    'TextBox8
    '
    Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.02655513770878315R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06964224576950073R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox8.Name = "TextBox8"
    Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.513127565383911R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox8.Value = "=Descripcion() + "":"""
    '
    'TextBox3
    '
    Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.5398828983306885R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06964224576950073R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.4681531190872192R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox3.Value = "=Fields.id"
    '
    'TextBox4
    '
    Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.008235931396484R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06964224576950073R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox4.Name = "TextBox4"
    Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.314615249633789R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox4.Value = "=Fields.nombre"
    '
    'PageFooterSection1
    '
    Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.9487059712409973R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox2})
    Me.PageFooterSection1.Name = "PageFooterSection1"
    Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Solid
    '
    'pageInfoTextBox
    '
    Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.936508178710938R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1868014931678772R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.pageInfoTextBox.Name = "pageInfoTextBox"
    Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.544973373413086R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
    Me.pageInfoTextBox.StyleName = "PageInfo"
    Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
    '
    'TextBox2
    '
    Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.253968209028244R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1868014931678772R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(11.499798774719238R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox2.Value = "=Licencia()"
    '
    'PageHeaderSection1
    '
    Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.PageHeaderSection1.Name = "PageHeaderSection1"
    '
    'ReportHeaderSection1
    '
    Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.531217098236084R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.Shape3, Me.TextBox1, Me.TextBox13, Me.TextBox12, Me.TextBox40, Me.TextBox41, Me.TextBox42})
    Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
    Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
    Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
    '
    'txtTitulo
    '
    Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2539680302143097R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.423280715942383R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.txtTitulo.Name = "txtTitulo"
    Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.068883895874023R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
    Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12R, Telerik.Reporting.Drawing.UnitType.Point)
    Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
    Me.txtTitulo.Value = "=Reporte()"
    '
    'Shape3
    '
    Me.Shape3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.02655513770878315R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.185184955596924R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.Shape3.Name = "Shape3"
    Me.Shape3.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
    Me.Shape3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.296297073364258R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.13227534294128418R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.Shape3.Style.LineWidth = New Telerik.Reporting.Drawing.Unit(2R, Telerik.Reporting.Drawing.UnitType.Point)
    '
    'TextBox1
    '
    Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.8733444213867188R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6455028057098389R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.449507713317871R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox1.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
    '
    'TextBox13
    '
    Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.8733444213867188R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.784791946411133R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox13.Name = "TextBox13"
    Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.399999618530273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4776495099067688R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox13.Value = "=NOW().toString(""dd/MM/yyyy"")"
    '
    'TextBox12
    '
    Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6455028057098389R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox12.Name = "TextBox12"
    Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.538888692855835R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox12.Style.Font.Bold = True
    Me.TextBox12.Value = "=NombreEmpresa() + "":"""
    '
    'TextBox40
    '
    Me.TextBox40.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.02655513770878315R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.18459153175354R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox40.Name = "TextBox40"
    Me.TextBox40.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8465893268585205R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox40.Style.Font.Bold = True
    Me.TextBox40.StyleName = "PageInfo"
    Me.TextBox40.Value = "=Modulo() + "":"""
    '
    'TextBox41
    '
    Me.TextBox41.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.873344898223877R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.18459153175354R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox41.Name = "TextBox41"
    Me.TextBox41.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.449507713317871R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox41.Style.Font.Bold = False
    Me.TextBox41.StyleName = "PageInfo"
    Me.TextBox41.Value = "=ModuloDato()"
    '
    'TextBox42
    '
    Me.TextBox42.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.784791946411133R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox42.Name = "TextBox42"
    Me.TextBox42.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4776492714881897R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox42.Style.Font.Bold = True
    Me.TextBox42.StyleName = "PageInfo"
    Me.TextBox42.Value = "=FechaReporte() + "":"""
    '
    'TextBox5
    '
    Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.3030741214752197R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.02655513770878315R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox5.Name = "TextBox5"
    Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(13.019777297973633R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox5.Value = "=Fields.TipoAuditoria"
    '
    'Group1
    '
    Me.Group1.GroupFooter = Me.GroupFooterSection1
    Me.Group1.GroupHeader = Me.GroupHeaderSection1
    Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.TipoAuditoria")})
    '
    'GroupFooterSection1
    '
    Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.GroupFooterSection1.Name = "GroupFooterSection1"
    '
    'GroupHeaderSection1
    '
    Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6698417067527771R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox27})
    Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
    '
    'TextBox27
    '
    Me.TextBox27.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.026455026119947433R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
    Me.TextBox27.Name = "TextBox27"
    Me.TextBox27.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2900898456573486R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2362499237060547R, Telerik.Reporting.Drawing.UnitType.Inch))
    Me.TextBox27.Value = "=TipoTecnica() + "":"""
    '
    'TecnicaAuditoria
    '
    Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
    Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1, Me.PageFooterSection1, Me.PageHeaderSection1, Me.ReportHeaderSection1})
    Me.PageSettings.Landscape = False
    Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
    Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
    reportParameter1.Name = "IdEmpresa"
    reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
    Me.ReportParameters.Add(reportParameter1)
    Me.Style.BackgroundColor = System.Drawing.Color.White
    Me.Width = New Telerik.Reporting.Drawing.Unit(16.481382369995117R, Telerik.Reporting.Drawing.UnitType.Cm)
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
#End Region
  Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
  Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
  Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
  Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
  Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
  Friend WithEvents Shape3 As Telerik.Reporting.Shape
  Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
  Friend WithEvents Group1 As Telerik.Reporting.Group
  Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
  Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
  Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
  Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
  Friend WithEvents TextBox27 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox40 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox41 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox42 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
  Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
End Class
