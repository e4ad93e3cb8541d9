Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Landscape letter report grouped by site, then by threat, with one detail row per verified datum.
''' Public Shared functions here are called by name from string expressions in the layout, so
''' renaming one breaks its expression only when the report renders.
''' </summary>
Public Class ResultadoEvaluacion
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Each field is created and placed in InitializeComponent, and WithEvents lets Handles clauses
    ''' attach to it. Layout positions and sizes are in centimetres, inside a report body 24.94 cm
    ''' wide on landscape Letter paper.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents Shape3 As Telerik.Reporting.Shape
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Its expression joins the localized page label from Pagina() with the built-in PageNumber, so
    ''' page 3 shows the label followed by 3, right-aligned in the footer.
    ''' </summary>
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Group1 (idSitio) is added before Group2 (idAmenaza), which makes the site the outer group.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    ''' <summary>
    ''' This footer has Style.Visible = False, so a site block ends with no printed footer of its
    ''' own. The threat footer, GroupFooterSection2, is what draws the double rule under each
    ''' threat.
    ''' </summary>
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' This group splits the rows of each site by Fields.idAmenaza. Its header prints the threat's
    ''' own columns, which are score, compliance and protection/residual codes with descriptions,
    ''' followed by the headings for the detail rows beneath it.
    ''' </summary>
    Friend WithEvents Group2 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection2 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection2 As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' TextBox37 to TextBox40 make up the detail row. They show idCifra, nombre, ValidaTexto(texto)
    ''' and valorRespuesta under the Dato, Respuesta and Puntaje headings from the threat header.
    ''' </summary>
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox27 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox28 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox26 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox34 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox25 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox37 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox38 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox39 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox35 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox36 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox40 As Telerik.Reporting.TextBox

    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultadoEvaluacion))
        ReportParameter1 = New Telerik.Reporting.ReportParameter()
        ReportParameter2 = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox37 = New Telerik.Reporting.TextBox()
        Me.TextBox38 = New Telerik.Reporting.TextBox()
        Me.TextBox39 = New Telerik.Reporting.TextBox()
        Me.TextBox40 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.Shape3 = New Telerik.Reporting.Shape()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox27 = New Telerik.Reporting.TextBox()
        Me.TextBox28 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox26 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox25 = New Telerik.Reporting.TextBox()
        Me.TextBox34 = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.Group2 = New Telerik.Reporting.Group()
        Me.GroupFooterSection2 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection2 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox36 = New Telerik.Reporting.TextBox()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        Me.TextBox35 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Unit(0.13227513432502747R, UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Unit(0.5999998450279236R, UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox37, Me.TextBox38, Me.TextBox39, Me.TextBox40})
        Me.DetailSection1.Name = "DetailSection1"
        Me.DetailSection1.Style.Visible = True
        '
        'TextBox37
        '
        Me.TextBox37.Location = New PointU(New Unit(0.10000158101320267R, UnitType.Cm), New Unit(0.0R, UnitType.Cm))
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New SizeU(New Unit(1.899998426437378R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox37.Value = "=Fields.idCifra"
        '
        'TextBox38
        '
        Me.TextBox38.Location = New PointU(New Unit(2.000199556350708R, UnitType.Cm), New Unit(0.0R, UnitType.Cm))
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New SizeU(New Unit(7.899800777435303R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox38.Value = "=Fields.nombre"
        '
        'TextBox39
        '
        Me.TextBox39.Location = New PointU(New Unit(10.09999942779541R, UnitType.Cm), New Unit(0.0R, UnitType.Cm))
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New SizeU(New Unit(7.532604694366455R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox39.Value = "=ValidaTexto(Fields.texto)"
        '
        'TextBox40
        '
        Me.TextBox40.Location = New PointU(New Unit(17.799999237060547R, UnitType.Cm), New Unit(0.0R, UnitType.Cm))
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New SizeU(New Unit(3.027517318725586R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox40.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox40.Value = "=Fields.valorRespuesta"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Unit(0.8007933497428894R, UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = BorderType.Double
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New PointU(New Unit(19.945173263549805R, UnitType.Cm), New Unit(0.16190463304519653R, UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New SizeU(New Unit(4.554826736450195R, UnitType.Cm), New Unit(0.5388889908790588R, UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New PointU(New Unit(0.10000158101320267R, UnitType.Cm), New Unit(0.16190463304519653R, UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New SizeU(New Unit(19.399999618530273R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Unit(4.267724514007568R, UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.txtTitulo, Me.Shape3, Me.TextBox4, Me.TextBox5, Me.TextBox20, Me.TextBox27, Me.TextBox28})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = BackgroundRepeat.Repeat
        '
        'TextBox1
        '
        Me.TextBox1.Location = New PointU(New Unit(4.0224223136901855R, UnitType.Cm), New Unit(2.4677248001098633R, UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New SizeU(New Unit(3.873544692993164R, UnitType.Cm), New Unit(0.5388887524604797R, UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New PointU(New Unit(0.2957674264907837R, UnitType.Cm), New Unit(1.767724871635437R, UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New SizeU(New Unit(3.499999761581421R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = True
        Me.TextBox2.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox2.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox3
        '
        Me.TextBox3.Location = New PointU(New Unit(4.0224223136901855R, UnitType.Cm), New Unit(1.767724871635437R, UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New SizeU(New Unit(20.47757911682129R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox3.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New PointU(New Unit(0.3128294050693512R, UnitType.Cm), New Unit(3.2677249908447266R, UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New SizeU(New Unit(24.100000381469727R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Unit(12.0R, UnitType.Point)
        Me.txtTitulo.Style.TextAlign = HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteResultado()"
        '
        'Shape3
        '
        Me.Shape3.Location = New PointU(New Unit(0.3128294050693512R, UnitType.Cm), New Unit(4.067724704742432R, UnitType.Cm))
        Me.Shape3.Name = "Shape3"
        Me.Shape3.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
        Me.Shape3.Size = New SizeU(New Unit(24.187171936035156R, UnitType.Cm), New Unit(0.13227534294128418R, UnitType.Cm))
        Me.Shape3.Style.LineWidth = New Unit(2.0R, UnitType.Point)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New PointU(New Unit(7.485714435577393R, UnitType.Cm), New Unit(1.0677249431610107R, UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New SizeU(New Unit(17.014286041259766R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox4.Value = "=NombreEstudioActual(Cint(Parameters.IdEstudio))"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New PointU(New Unit(3.1999998092651367R, UnitType.Cm), New Unit(1.0677249431610107R, UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New SizeU(New Unit(2.5999999046325684R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox5.Value = "=Auditoria() + "":"""
        '
        'TextBox20
        '
        Me.TextBox20.Location = New PointU(New Unit(0.30000001192092896R, UnitType.Cm), New Unit(2.4677248001098633R, UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New SizeU(New Unit(3.495767593383789R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox20.Style.Color = System.Drawing.Color.Black
        Me.TextBox20.Style.Font.Bold = True
        Me.TextBox20.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox20.Value = "=FechaReporte() + "":"""
        '
        'TextBox27
        '
        Me.TextBox27.Location = New PointU(New Unit(7.485714435577393R, UnitType.Cm), New Unit(0.2677249312400818R, UnitType.Cm))
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New SizeU(New Unit(17.014286041259766R, UnitType.Cm), New Unit(0.6000000238418579R, UnitType.Cm))
        Me.TextBox27.Style.Font.Bold = False
        Me.TextBox27.StyleName = "PageInfo"
        Me.TextBox27.Value = "=ModuloDato()"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New PointU(New Unit(3.1999998092651367R, UnitType.Cm), New Unit(0.2677249312400818R, UnitType.Cm))
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New SizeU(New Unit(4.173145771026611R, UnitType.Cm), New Unit(0.6000000238418579R, UnitType.Cm))
        Me.TextBox28.Style.Font.Bold = True
        Me.TextBox28.StyleName = "PageInfo"
        Me.TextBox28.Value = "=Modulo() + "":"""
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idSitio")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Unit(0.29999908804893494R, UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Unit(1.1000005006790161R, UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox6, Me.TextBox26})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New PointU(New Unit(4.900000095367432R, UnitType.Cm), New Unit(0.19999954104423523R, UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New SizeU(New Unit(19.40020179748535R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox6.Style.BorderStyle.Bottom = BorderType.Solid
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Value = "=Fields.idSitio + "" - "" + Fields.nombreSitio"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New PointU(New Unit(0.19100533425807953R, UnitType.Cm), New Unit(0.19999954104423523R, UnitType.Cm))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New SizeU(New Unit(4.491863250732422R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox26.Style.Font.Bold = True
        Me.TextBox26.Value = "=SitioPrueba()"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New PointU(New Unit(0.2085949182510376R, UnitType.Cm), New Unit(0.19979891180992126R, UnitType.Cm))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New SizeU(New Unit(5.120433330535889R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox9.Style.Color = System.Drawing.Color.Black
        Me.TextBox9.Style.Font.Bold = True
        Me.TextBox9.Value = "=descripcionAmenaza() + "":"""
        '
        'TextBox8
        '
        Me.TextBox8.Location = New PointU(New Unit(8.399999618530273R, UnitType.Cm), New Unit(0.19979891180992126R, UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New SizeU(New Unit(2.5000009536743164R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox8.Style.Font.Bold = True
        Me.TextBox8.Style.TextAlign = HorizontalAlign.Center
        Me.TextBox8.Value = "=PuntajeMaximo()"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New PointU(New Unit(10.900199890136719R, UnitType.Cm), New Unit(0.19979891180992126R, UnitType.Cm))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New SizeU(New Unit(2.4914050102233887R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox25.Style.Font.Bold = True
        Me.TextBox25.Style.TextAlign = HorizontalAlign.Center
        Me.TextBox25.Value = "=PuntajeObtenido()"
        '
        'TextBox34
        '
        Me.TextBox34.Location = New PointU(New Unit(13.391806602478027R, UnitType.Cm), New Unit(0.19979891180992126R, UnitType.Cm))
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New SizeU(New Unit(3.0914053916931152R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox34.Style.Font.Bold = True
        Me.TextBox34.Style.TextAlign = HorizontalAlign.Center
        Me.TextBox34.Value = "=Cumplimiento()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New PointU(New Unit(16.48341178894043R, UnitType.Cm), New Unit(0.19979891180992126R, UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New SizeU(New Unit(3.300001382827759R, UnitType.Cm), New Unit(0.6000006198883057R, UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.Style.TextAlign = HorizontalAlign.Center
        Me.TextBox18.Value = "=PEDespues()"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New PointU(New Unit(20.399999618530273R, UnitType.Cm), New Unit(0.19979891180992126R, UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New SizeU(New Unit(3.200000762939453R, UnitType.Cm), New Unit(0.6000006198883057R, UnitType.Cm))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.Style.TextAlign = HorizontalAlign.Center
        Me.TextBox16.Value = "=RRDespues()"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New PointU(New Unit(17.40019989013672R, UnitType.Cm), New Unit(0.899999737739563R, UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New SizeU(New Unit(2.700000047683716R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox15.Value = "=Fields.descripcionPE"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New PointU(New Unit(8.800000190734863R, UnitType.Cm), New Unit(0.8999989032745361R, UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New SizeU(New Unit(1.5999995470046997R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox7.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox7.Value = "=Fields.puntajeMaximoPosible"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New PointU(New Unit(2.091204881668091R, UnitType.Cm), New Unit(0.8999989032745361R, UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New SizeU(New Unit(6.508794784545898R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox10.Style.Color = System.Drawing.Color.Black
        Me.TextBox10.Value = "=Fields.descripcionAmenaza"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New PointU(New Unit(0.19100451469421387R, UnitType.Cm), New Unit(0.8999989032745361R, UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New SizeU(New Unit(1.9000002145767212R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox11.Style.Color = System.Drawing.Color.Black
        Me.TextBox11.Value = "=Fields.idAmenaza"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New PointU(New Unit(11.09999942779541R, UnitType.Cm), New Unit(0.8999989032745361R, UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New SizeU(New Unit(1.5999995470046997R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox12.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox12.Value = "=Fields.puntajeObtenido"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New PointU(New Unit(20.399999618530273R, UnitType.Cm), New Unit(0.899999737739563R, UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New SizeU(New Unit(0.7000005841255188R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox13.Style.TextAlign = HorizontalAlign.Left
        Me.TextBox13.Value = "=Fields.idRiesgoResidual"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New PointU(New Unit(16.5R, UnitType.Cm), New Unit(0.899999737739563R, UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New SizeU(New Unit(0.8999989032745361R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox17.Style.TextAlign = HorizontalAlign.Left
        Me.TextBox17.Value = "=Fields.idProteccionExistente"
        '
        'TextBox24
        '
        Me.TextBox24.Format = "{0:N2}"
        Me.TextBox24.Location = New PointU(New Unit(14.200000762939453R, UnitType.Cm), New Unit(0.8999989032745361R, UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New SizeU(New Unit(1.5999995470046997R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox24.Style.TextAlign = HorizontalAlign.Right
        Me.TextBox24.Value = "=Fields.porcentajeCumplimiento"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New PointU(New Unit(21.100202560424805R, UnitType.Cm), New Unit(0.899999737739563R, UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New SizeU(New Unit(3.200000762939453R, UnitType.Cm), New Unit(0.5999998450279236R, UnitType.Cm))
        Me.TextBox21.Value = "=Fields.descripcionRR"
        '
        'Group2
        '
        Me.Group2.GroupFooter = Me.GroupFooterSection2
        Me.Group2.GroupHeader = Me.GroupHeaderSection2
        Me.Group2.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idAmenaza")})
        '
        'GroupFooterSection2
        '
        Me.GroupFooterSection2.Height = New Unit(0.30010077357292175R, UnitType.Cm)
        Me.GroupFooterSection2.Name = "GroupFooterSection2"
        Me.GroupFooterSection2.Style.BorderStyle.Bottom = BorderType.Double
        Me.GroupFooterSection2.Style.Visible = True
        '
        'GroupHeaderSection2
        '
        Me.GroupHeaderSection2.Height = New Unit(3.6008951663970947R, UnitType.Cm)
        Me.GroupHeaderSection2.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox36, Me.TextBox23, Me.TextBox35, Me.TextBox22, Me.TextBox21, Me.TextBox8, Me.TextBox25, Me.TextBox34, Me.TextBox18, Me.TextBox16, Me.TextBox15, Me.TextBox7, Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox13, Me.TextBox17, Me.TextBox24, Me.TextBox9})
        Me.GroupHeaderSection2.Name = "GroupHeaderSection2"
        Me.GroupHeaderSection2.Style.BorderStyle.Top = BorderType.Solid
        '
        'TextBox36
        '
        Me.TextBox36.Location = New PointU(New Unit(18.082937240600586R, UnitType.Cm), New Unit(2.999898910522461R, UnitType.Cm))
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New SizeU(New Unit(3.6498959064483643R, UnitType.Cm), New Unit(0.6000006198883057R, UnitType.Cm))
        Me.TextBox36.Style.Font.Bold = True
        Me.TextBox36.Value = "=Puntaje()"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New PointU(New Unit(0.29576700925827026R, UnitType.Cm), New Unit(2.000000238418579R, UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New SizeU(New Unit(24.308996200561523R, UnitType.Cm), New Unit(0.5388886332511902R, UnitType.Cm))
        Me.TextBox23.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox23.Style.Font.Size = New Unit(12.0R, UnitType.Point)
        Me.TextBox23.Style.TextAlign = HorizontalAlign.Center
        Me.TextBox23.Value = "=DatoVerificado()"
        '
        'TextBox35
        '
        Me.TextBox35.Location = New PointU(New Unit(10.382936477661133R, UnitType.Cm), New Unit(2.999898910522461R, UnitType.Cm))
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New SizeU(New Unit(3.695765972137451R, UnitType.Cm), New Unit(0.6000006198883057R, UnitType.Cm))
        Me.TextBox35.Style.Font.Bold = True
        Me.TextBox35.Value = "=Respuesta()"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New PointU(New Unit(0.38293951749801636R, UnitType.Cm), New Unit(2.999898910522461R, UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New SizeU(New Unit(3.695765972137451R, UnitType.Cm), New Unit(0.6000006198883057R, UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Value = "=Dato()"
        '
        'ResultadoEvaluacion
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1, Me.Group2})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.GroupHeaderSection2, Me.GroupFooterSection2, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
        Me.PageSettings.Landscape = True
        Me.PageSettings.Margins.Bottom = New Unit(2.0R, UnitType.Cm)
        Me.PageSettings.Margins.Left = New Unit(1.5R, UnitType.Cm)
        Me.PageSettings.Margins.Right = New Unit(1.5R, UnitType.Cm)
        Me.PageSettings.Margins.Top = New Unit(2.0R, UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Unit(24.936508178710938R, UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the IdEmpresa and IdEstudio report
    ''' parameters that the property setters look up by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so leaving it unset here
        ' is what makes the data get loaded.
        Me.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Stays 0 until the property is set. NeedDataSource reads this value through the property, so
    ''' an unset report queries with company 0.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            ' Returns the field, not the report parameter. If Parameters.IdEmpresa is changed
            ' directly, the header and the data can disagree.
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Sets the report parameter first, so header expressions that read
            ' Parameters.IdEmpresa show the same company that NeedDataSource queries with the
            ' field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' Requires the "IdEmpresa" parameter created in InitializeComponent to exist.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Uses only the first row. An unknown id with an empty table throws instead of returning a
    ''' blank. The return type is Object because there is no As clause.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' The service is looked up on every call. TextBox3 in the report header calls this once
        ' per render through Cint(Parameters.IdEmpresa).
        Dim servicioConfEmp As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim DsEmpresas As DsEmpresa = servicioConfEmp.CargarEmpresa(IdEmpresa)
        Return DsEmpresas.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Every label function reads a My.Resources.Idioma string, which the resource manager resolves
    ''' for the current UI culture when the report is rendered.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function
    ''' <summary>
    ''' Defaults to 0, like _idEmpresa, and the data query reads it in the same way.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Same ordering as IdEmpresa: the parameter for the header expression is set before
            ' the field used by the data query.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Uses only the first row, so an unknown study id throws.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        ' CType raises an error if the locator returns an object that does not implement this
        ' interface.
        Dim SrvSgrEtapaUno As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = SrvSgrEtapaUno.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Supplies the title centred in txtTitulo in the report header.
    ''' </summary>
    Public Shared Function ReporteResultado() As String
        Return My.Resources.Idioma.ReporteEvaluacionAmenazaSustantiva
    End Function
    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function
    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function
    Public Shared Function PuntajeMaximo() As String
        ' The label is followed by its abbreviation, for example "(PMP)", because the column
        ' headers use these short forms.
        Return My.Resources.Idioma.PMP + " (PMP)"
    End Function
    ''' <summary>
    ''' Follows the PuntajeMaximo pattern: the label, a space, then "(PO)".
    ''' </summary>
    Public Shared Function PuntajeObtenido() As String
        Return My.Resources.Idioma.PuntajeO + " (PO)"
    End Function
    ''' <summary>
    ''' Heads the porcentajeCumplimiento column, which TextBox24 formats with {0:N2}. For example,
    ''' 87.5 prints as 87.50 in the current culture.
    ''' </summary>
    Public Shared Function Cumplimiento() As String
        Return My.Resources.Idioma.PorcentajeExactitud
    End Function
    ''' <summary>
    ''' Heads the pair idProteccionExistente and descripcionPE in the threat header. RRDespues heads
    ''' idRiesgoResidual and descripcionRR in the same way.
    ''' </summary>
    Public Shared Function PEDespues() As String
        Return My.Resources.Idioma.PEDespuesPruebas
    End Function
    Public Shared Function RRDespues() As String
        Return My.Resources.Idioma.RRDespuesPruebas
    End Function
    ''' <summary>
    ''' The parentheses in "=descripcionAmenaza()" call this label function. TextBox10, by contrast,
    ''' reads the data column Fields.descripcionAmenaza.
    ''' </summary>
    Public Shared Function descripcionAmenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function
    Public Shared Function DatoVerificado() As String
        Return My.Resources.Idioma.DatoVerificado
    End Function
    Public Shared Function Dato() As String
        Return My.Resources.Idioma.Dato
    End Function
    Public Shared Function Respuesta() As String
        Return My.Resources.Idioma.Respuesta
    End Function
    ''' <summary>
    ''' Reuses the obtained-score label as the score column heading of the verified-data block.
    ''' </summary>
    Public Shared Function Puntaje() As String
        Return My.Resources.Idioma.PuntajeO
    End Function
    Public Shared Function DatosVerificar() As String
        Return My.Resources.Idioma.DatoVerificar
    End Function
    ''' <summary>
    ''' Turns an answer code into its localized text. Any other code, including Nothing, gives an
    ''' empty string rather than an error.
    ''' </summary>
    Public Shared Function ValidaTexto(ByVal idRespuesta As String) As String
        Dim textoRetorno = ""
        ' For example, "SAV" returns the ExcepcionSignificativa text and "X" falls through every
        ' case, leaving textoRetorno empty.
        Select Case idRespuesta
            Case "S"
                textoRetorno = My.Resources.Idioma.Satisfactorio
            Case "CS"
                textoRetorno = My.Resources.Idioma.ExcepcionLeve
            Case "SAV"
                textoRetorno = My.Resources.Idioma.ExcepcionSignificativa
            Case "N"
                textoRetorno = My.Resources.Idioma.NoSatisfactorio
        End Select
        Return textoRetorno
    End Function

    ''' <summary>
    ''' Queries with the IdEmpresa and IdEstudio properties, not the report parameters, so both
    ''' properties must be set before rendering.
    ''' </summary>
    Private Sub ResultadoEvaluacion_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' The DAO is created directly here, whereas the name lookups go through
        ' LocalizadorServicios.
        Dim dao As New audDaoCuestionario()
        ' ds.Tables(0) below throws if the query returns a DataSet with no tables.
        Dim ds = dao.ReporteResultadoEvaluacion(IdEmpresa, IdEstudio, "", "")

        ' The data source is assigned to the processing instance that raised the event, so the
        ' report definition keeps DataSource Nothing.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        ' Merging copies the rows of the first result table into a table named "Table", which must
        ' match DataMember. Any further tables in the result are ignored.
        Dim dtTable = New DataTable("Table")
        ' The target table is empty, so Merge adds the source columns along with the rows. The
        ' result must contain every field the layout binds: idSitio, nombreSitio, idAmenaza,
        ' descripcionAmenaza, puntajeMaximoPosible, puntajeObtenido, porcentajeCumplimiento,
        ' idProteccionExistente, descripcionPE, idRiesgoResidual, descripcionRR, idCifra, nombre,
        ' texto and valorRespuesta.
        dtTable.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtTable
    End Sub
    ''' <summary>
    ''' Modulo and ModuloDato fill the label and value pair at the top of the report header.
    ''' TextBox28 adds ":" after the label.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function TituloMenorReporte() As String
        Return My.Resources.Idioma.TituloMenorAmenazaE6
    End Function
    ''' <summary>
    ''' TextBox20 adds ":" after this label. Next to it, TextBox1 shows the render time as NOW()
    ''' formatted dd/MM/yyyy.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Labels the study name that TextBox4 gets from
    ''' NombreEstudioActual(Cint(Parameters.IdEstudio)).
    ''' </summary>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Reads only the first row of the acquired licence, so an empty result throws while the page
    ''' footer is being rendered.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioConfEmp As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        ' The licence comes from DaoEmpresa directly. Because TextBox19 sits in the page footer,
        ' the query runs again for each rendered page.
        Dim ds = daoEmpresa.LicenciaAdquirida()
        ' The & operator turns the Object cell into text, so a licence label "L" and a company "X"
        ' give "L X".
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
