Imports Com.Alvozo.AccesoDatos.DAOs.audEjecutarAnalisis
Imports Com.Alvozo.AccesoDatos.DAOs.audParametrizacionDeAnalisis
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing


Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Modelo
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.Configuracion

Imports Com.Alvozo.AccesoDatosImpl

'''<summary>
'''Summary description for AmenazaSeleccionadaE6.
'''</summary>
Public Class AmenazaSeleccionadaE6
    Inherits Telerik.Reporting.Report
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    ''' <summary>
    ''' Kept hidden, so the detail band prints nothing for individual rows; every row value on the
    ''' page comes from the three group headers instead.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    ''' <summary>
    ''' Carries the page number and the license line, above a double top border, and is evaluated on
    ''' each page.
    ''' </summary>
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    ''' <summary>
    ''' Prints once at the top of the report over a non-repeating background image from the
    ''' resources, with module, study, company, date, title and subtitle.
    ''' </summary>
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Shows the main title in dark cyan at 12 pt, centred across almost the full 22.35 cm report
    ''' width.
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents Shape3 As Telerik.Reporting.Shape
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The outermost grouping, on Fields.idAmenaza. Its header prints the threat's description,
    ''' inherent and residual risk, existing protection, frequency, loss range and organisational
    ''' consequence once per threat.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    ''' <summary>
    ''' Hidden, like the other two group footers, so groups are separated only by the border on the
    ''' tipo header.
    ''' </summary>
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' The middle grouping, on Fields.tipo, so within one threat the related items are gathered
    ''' under a heading per tipo, with a solid top border.
    ''' </summary>
    Friend WithEvents Group2 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection2 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection2 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The innermost grouping, on Fields.id. Because the detail band is hidden, its header is the
    ''' only place an item's id, description, ClaseControl, TipoControl and FrecuenciaEjecucion
    ''' print, so rows sharing an id within one tipo print as a single line.
    ''' </summary>
    Friend WithEvents Group3 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection3 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection3 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox25 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox26 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox27 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox28 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox29 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox31 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox32 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox33 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox34 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Holds the company id only after the IdEmpresa setter runs. It stays 0 if the property is
    ''' never set.
    ''' </summary>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Set only through the IdEstudio setter, which also writes the report parameter. Assigning the
    ''' field directly would leave the header's Parameters.IdEstudio unchanged.
    ''' </summary>
    Private _idEstudio As Integer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AmenazaSeleccionadaE6))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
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
        Me.TextBox29 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox25 = New Telerik.Reporting.TextBox()
        Me.TextBox26 = New Telerik.Reporting.TextBox()
        Me.TextBox31 = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox32 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox33 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox34 = New Telerik.Reporting.TextBox()
        Me.Group2 = New Telerik.Reporting.Group()
        Me.GroupFooterSection2 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection2 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.Group3 = New Telerik.Reporting.Group()
        Me.GroupFooterSection3 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection3 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.49999991059303284R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Name = "DetailSection1"
        Me.DetailSection1.Style.Visible = False
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.200000047683716R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.00010011057747760788R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.300000190734863R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Value = "=Fields.descripcion"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.5735452175140381R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.3264548778533936R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Value = "=Fields.id"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.8007933497428894R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.[Double]
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(16.895069122314453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.26180368661880493R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.554826736450195R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388889908790588R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000158101320267R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.16190463304519653R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(11.499798774719238R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(5.167725086212158R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.txtTitulo, Me.Shape3, Me.TextBox4, Me.TextBox5, Me.TextBox20, Me.TextBox27, Me.TextBox28, Me.TextBox29})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.0224223136901855R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.4677248001098633R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.873544692993164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388887524604797R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2957674264907837R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.767724871635437R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.499999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = True
        Me.TextBox2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.TextBox2.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.0224223136901855R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.767724871635437R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.146888732910156R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.5121688842773438R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(21.049896240234375R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteAmenazaSitio()"
        '
        'Shape3
        '
        Me.Shape3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.067724704742432R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Shape3.Name = "Shape3"
        Me.Shape3.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
        Me.Shape3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(21.44989585876465R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.13227534294128418R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Shape3.Style.LineWidth = New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Point)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.485714435577393R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0677249431610107R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.146889686584473R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Value = "=NombreEstudioActual(Cint(Parameters.IdEstudio))"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.1999998092651367R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0677249431610107R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.5999999046325684R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.TextBox5.Value = "=Auditoria() + "":"""
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.4677248001098633R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.495767593383789R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Style.Color = System.Drawing.Color.Black
        Me.TextBox20.Style.Font.Bold = True
        Me.TextBox20.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.TextBox20.Value = "=FechaReporte() + "":"""
        '
        'TextBox27
        '
        Me.TextBox27.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.485714435577393R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2677249312400818R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(13.341801643371582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox27.Style.Font.Bold = False
        Me.TextBox27.StyleName = "PageInfo"
        Me.TextBox27.Value = "=ModuloDato()"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.1999998092651367R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2677249312400818R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox28.Style.Font.Bold = True
        Me.TextBox28.StyleName = "PageInfo"
        Me.TextBox28.Value = "=Modulo() + "":"""
        '
        'TextBox29
        '
        Me.TextBox29.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000027418136597R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.367724895477295R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(20.876352310180664R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox29.Style.Font.Bold = True
        Me.TextBox29.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox29.Value = "=TituloMenorReporte()"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idAmenaza")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.4999990463256836R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.599999904632568R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox13, Me.TextBox14, Me.TextBox15, Me.TextBox25, Me.TextBox26, Me.TextBox31, Me.TextBox6, Me.TextBox32, Me.TextBox7, Me.TextBox33, Me.TextBox24, Me.TextBox34})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000158101320267R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.6008005142211914R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.120433330535889R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Style.Font.Bold = True
        Me.TextBox10.Value = "=FrecuenciaOcurrencia() + "":"""
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.347090721130371R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.6008012294769287R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.3529109954834R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Value = "=Fields.frecuencia"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000178962945938R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.2010014057159424R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.120433330535889R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Style.Font.Bold = True
        Me.TextBox12.Value = "=RangoPerdida() + "":"""
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.347090721130371R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.2010021209716797R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.3529109954834R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Value = "=Fields.rango"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000137984752655R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.8012022972106934R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.6735453605651855R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Style.Font.Bold = True
        Me.TextBox14.Value = "=ConsecuenciasOrganizacion() + "":"""
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.773746967315674R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.8012030124664307R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.926252365112305R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Value = "=Fields.consecuenciaOrganizacion"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000158101320267R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4004004001617432R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.120433330535889R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Style.Font.Bold = True
        Me.TextBox25.Value = "=ProteccionExistente() + "":"""
        '
        'TextBox26
        '
        Me.TextBox26.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.347090244293213R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4004004001617432R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.526455879211426R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Value = "=Fields.descripcionPE"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.347090244293213R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.9000002145767212R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Value = "=Fields.idAmenaza"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.24729061126709R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2000003457069397R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.452710151672363R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Value = "=Fields.descripcionAmenaza"
        '
        'TextBox32
        '
        Me.TextBox32.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000158101320267R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2000003457069397R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.120433330535889R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox32.Style.Font.Bold = True
        Me.TextBox32.Value = "=descripcionAmenaza() + "":"""
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000158101320267R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.8002004027366638R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.120433330535889R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Style.Font.Bold = True
        Me.TextBox7.Value = "=RiesgoInherente() + "":"""
        '
        'TextBox33
        '
        Me.TextBox33.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.347090244293213R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.8002004027366638R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.526455879211426R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox33.Value = "=Fields.descripcionRI"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.347090721130371R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.000600576400757R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.526455879211426R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Value = "=Fields.descripcionRR"
        '
        'TextBox34
        '
        Me.TextBox34.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10000158101320267R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.000600576400757R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.120433330535889R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox34.Style.Font.Bold = True
        Me.TextBox34.Value = "=riesgoResidual() + "":"""
        '
        'Group2
        '
        Me.Group2.GroupFooter = Me.GroupFooterSection2
        Me.Group2.GroupHeader = Me.GroupHeaderSection2
        Me.Group2.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.tipo")})
        '
        'GroupFooterSection2
        '
        Me.GroupFooterSection2.Height = New Telerik.Reporting.Drawing.Unit(0.5000005960464478R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection2.Name = "GroupFooterSection2"
        Me.GroupFooterSection2.Style.Visible = False
        '
        'GroupHeaderSection2
        '
        Me.GroupHeaderSection2.Height = New Telerik.Reporting.Drawing.Unit(1.000099778175354R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection2.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox22})
        Me.GroupHeaderSection2.Name = "GroupHeaderSection2"
        Me.GroupHeaderSection2.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.20010004937648773R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.80000114440918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Solid
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Style.Font.Underline = True
        Me.TextBox22.Value = "=Fields.tipo"
        '
        'Group3
        '
        Me.Group3.GroupFooter = Me.GroupFooterSection3
        Me.Group3.GroupHeader = Me.GroupHeaderSection3
        Me.Group3.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.id")})
        '
        'GroupFooterSection3
        '
        Me.GroupFooterSection3.Height = New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection3.Name = "GroupFooterSection3"
        Me.GroupFooterSection3.Style.Visible = False
        '
        'GroupHeaderSection3
        '
        Me.GroupHeaderSection3.Height = New Telerik.Reporting.Drawing.Unit(0.6000999212265015R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection3.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox17, Me.TextBox18, Me.TextBox16, Me.TextBox21, Me.TextBox23})
        Me.GroupHeaderSection3.Name = "GroupHeaderSection3"
        Me.GroupHeaderSection3.Style.Visible = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.699999809265137R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.2293733056576457E-06R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.700000286102295R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Value = "=Fields.ClaseControl"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.600000381469727R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.00010011057747760788R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.9999983310699463R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Value = "=Fields.TipoControl"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(18.700000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.400002956390381R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Value = "=Fields.FrecuenciaEjecucion"
        '
        'AmenazaSeleccionadaE6
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1, Me.Group2, Me.Group3})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.GroupHeaderSection2, Me.GroupFooterSection2, Me.GroupHeaderSection3, Me.GroupFooterSection3, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(22.350000381469727R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    ''' <summary>
    ''' Builds the layout and declares the integer parameters IdEmpresa and IdEstudio. A caller then
    ''' sets both properties before rendering.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' With no DataSource, the reporting engine raises NeedDataSource, which supplies the data
        ' at render time.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Obtiene o establece el identificador único de una empresa.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Set(ByVal value As Integer)
            ' Writes the report parameter first, because header expressions read
            ' Parameters.IdEmpresa and not the field.
            InicializarEmpresa(value)
            ' Assigned after InicializarEmpresa, so if the parameter lookup throws, the field
            ' keeps its previous value.
            _idEmpresa = value
        End Set
        Get
            ' Returns the field, not the parameter, so a value written straight into
            ' ReportParameters("IdEmpresa") is not reflected here.
            Return _idEmpresa
        End Get
    End Property
    '''<summary>
    ''' Inicializa el parámetro de la empresa
    '''</summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' The key must match the parameter name declared in InitializeComponent, or the lookup
        ' fails.
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Obtiene el nombre de una empresa
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' Called from the header expression NombreEmpresaActual(Cint(Parameters.IdEmpresa)). The
        ' cast throws if the located service does not implement IConfiguracionEmpresa.
        Dim cfgEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        ' CargarEmpresa returns a typed dataset whose TblEmpresa table supplies the name.
        Dim dsEmpresaActual = cfgEmpresa.CargarEmpresa(IdEmpresa)
        ' Only the first row is used; an empty result throws instead of printing a blank name.
        Return dsEmpresaActual.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Obtiene el valor: Página.
    ''' </summary>
    Public Shared Function Pagina() As String
        ' Layout expressions such as "=Pagina() + PageNumber" call these shared functions by name,
        ' so renaming one breaks the text box that uses it.
        Return My.Resources.Idioma.Pagina
    End Function
    ''' <summary>
    ''' Obtiene el nombre de la empresa.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        ' The short company label, which TextBox2 follows with a colon and places to the left of
        ' the company name.
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Obtiene el nombre del estudio.
    ''' </summary>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Obtiene el nombre del estudio completo.
    ''' </summary>
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function
    ''' <summary>
    ''' Obtiene o establece el identificador único de un estudio.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Set(ByVal value As Integer)
            ' Same as IdEmpresa: header expressions read Parameters.IdEstudio, so the parameter
            ' and the field must stay in step.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property
    '''<summary>
    ''' Inicializa el parámetro del estudio
    '''</summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The header passes this value through Cint(Parameters.IdEstudio) into
        ' NombreEstudioActual, so it decides which study name prints.
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Obtiene el nombre de un estudio.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        ' The service is looked up again on each call rather than cached. The cast throws if the
        ' located object does not implement ISistemaGestionRiesgosEtapaUno.
        Dim svcSistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        ' CargarEstudio returns a typed dataset whose TblEstudio table supplies the study name.
        Dim dsEstudioActual = svcSistemaGestionRiesgosEtapaUno.CargarEstudio(IdEstudio)
        ' Only the first row is used; an unknown study id with no rows throws while the header
        ' renders.
        Return dsEstudioActual.TblEstudio(0).nombreEstudio
    End Function

    '''<summary>
    '''Reporte: Amenaza Seleccionada Sustantiva
    '''</summary>

    Public Shared Function ReporteAmenazaSitio() As String
        ' Its text is the report title shown in txtTitulo.
        Return My.Resources.Idioma.AmenazaSeleccionadaSustantiva
    End Function

    '''<summary>
    '''Reporte: Titulo Menor
    '''</summary>

    Public Shared Function SubtituloReporteAmenazaSitio() As String
        Return My.Resources.Idioma.TituloMenorAmenazaE6
    End Function

    ''' <summary>
    ''' Obtiene la etiqueta del tipo de riesgo.
    ''' </summary>
    Public Shared Function TipoRiesgo() As String
        Return My.Resources.Idioma.TipoRiesgo
    End Function

    ''' <summary>
    ''' Obtiene la etiqueta de la frecuencia de ocurrencia.
    ''' </summary>
    Public Shared Function FrecuenciaOcurrencia() As String
        ' Label printed in bold beside Fields.frecuencia in the threat header.
        Return My.Resources.Idioma.FrecuenciaOcurrencia
    End Function

    ''' <summary>
    ''' Obtiene la etiqueta del riesgo inherente.
    ''' </summary>
    Public Shared Function RiesgoInherente() As String
        ' Label printed beside Fields.descripcionRI in the threat header.
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    ''' <summary>
    ''' Obtiene la etiqueta de la protección existente.
    ''' </summary>
    Public Shared Function ProteccionExistente() As String
        ' Label printed beside Fields.descripcionPE in the threat header.
        Return My.Resources.Idioma.ProteccionExistente
    End Function

    ''' <summary>
    ''' Obtiene la etiqueta del impacto económico estimado.
    ''' </summary>
    Public Shared Function RangoPerdida() As String
        ' Feeds the label beside Fields.rango, so the function name and the resource name differ.
        Return My.Resources.Idioma.ImpactoeconomicoEstimado
    End Function


    ''' <summary>
    ''' Obtiene la etiqueta del impacto operacional estimado.
    ''' </summary>
    Public Shared Function ConsecuenciasOrganizacion() As String
        ' Feeds the label beside Fields.consecuenciaOrganizacion.
        Return My.Resources.Idioma.Impactooperacionalestimado
    End Function
    ''' <summary>
    ''' Runs on every render, because the constructor leaves DataSource as Nothing. It loads the
    ''' rows for the study in IdEstudio and binds them to the processing instance passed as sender.
    ''' Because it reads the IdEstudio property and not Parameters.IdEstudio, the study must be set
    ''' through the property before rendering, otherwise it is 0.
    ''' </summary>
    Private Sub SitioAmenazaControl_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Only the first table of this dataset is read below.
        Dim dsReporte As DataSet

        ' A new DAO is created on every render, so each render queries the data again.
        Dim oEjecutarAuditoriaDao As New audDaoAmenazas
        ' The fixed 6 is passed alongside the study id; the rows come back grouped by idAmenaza,
        ' then tipo, then id (Group1 to Group3).
        dsReporte = oEjecutarAuditoriaDao.ReporteSeleccionAmenazaSustantiva(IdEstudio, 6)

        ' Assigning to the processing instance affects only this render and leaves the
        ' definition's DataSource as Nothing, so the event fires again next time.
        Dim processingReport = CType(sender, Processing.Report)

        ' Relabels tipo before binding because Group2 groups and prints on Fields.tipo. The
        ' localized text becomes both the section heading and the grouping key.
        For Each row As DataRow In dsReporte.Tables(0).Rows
            ' Each matching case overwrites the tipo cell in place in dsReporte. For example, a
            ' row whose tipo is "Vulnerabilidad" ends up holding the Vulnerabilidades resource
            ' text, and Group2 then groups and titles it by that text.
            Select Case row.Item("tipo")
                Case "Control"
                    row.Item("tipo") = My.Resources.Idioma.Controlaverificar

                Case "Vulnerabilidad"
                    row.Item("tipo") = My.Resources.Idioma.Vulnerabilidades

                Case "Activo"
                    row.Item("tipo") = My.Resources.Idioma.ActivosImpactados

                Case "Escenario"
                    row.Item("tipo") = My.Resources.Idioma.EscenariosPresentar

                Case "Agente"
                    row.Item("tipo") = My.Resources.Idioma.AgentesGenerar

                Case "Segmento"
                    row.Item("tipo") = My.Resources.Idioma.Segmentos

                Case "Dependencia"
                    row.Item("tipo") = My.Resources.Idioma.DependenciasPresentar

                Case "Incidente"
                    row.Item("tipo") = My.Resources.Idioma.Incidentes

                ' Any other tipo value is left unchanged and prints as stored.
                Case Else

            End Select
        Next


        ' The name "Table" must match the DataMember set below.
        Dim tabla As New DataTable("Table")
        ' Merge copies the schema and the relabeled rows into the new table.
        tabla.Merge(dsReporte.Tables(0))

        ' Names the table to bind. It matches the name given to tabla, so the engine finds the
        ' rows.
        processingReport.DataMember = "Table"
        ' Binds the merged table. If the query returned no rows, no group headers print and only
        ' the report and page sections appear.
        processingReport.DataSource = tabla

    End Sub

    ''' <summary>
    ''' Obtiene el nombre del módulo del sistema.
    ''' </summary>
    Public Shared Function Modulo() As String
        ' Bold label that TextBox28 follows with a colon, to the left of the ModuloDato text.
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Obtiene el nombre del módulo del sistema.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        ' Module name printed next to the Modulo label in the report header.
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    '''<summary>
    '''Reporte: Titulo Menor
    '''</summary>
    Public Shared Function TituloMenorReporte() As String
        ' Printed in bold at 12 pt below the horizontal rule as the subtitle, through the
        ' expression "=TituloMenorReporte()".
        Return My.Resources.Idioma.TituloMenorAmenazaE6
    End Function


    '''<summary>
    '''Reporte: Amenaza Seleccionada Sustantiva
    '''</summary>
    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function

    '''<summary>
    '''Reporte: Amenaza Seleccionada Sustantiva
    '''</summary>
    Public Shared Function descripcionAmenaza() As String
        ' Called from the expression "=descripcionAmenaza()" and returns the Amenaza resource, so
        ' this label is distinct from Fields.descripcionAmenaza.
        Return My.Resources.Idioma.Amenaza
    End Function
    ''' <summary>
    ''' Obtiene la etiqueta del riesgo residual.
    ''' </summary>
    Public Shared Function riesgoResidual() As String
        ' Lowercase name as called from the expression "=riesgoResidual() + ":"" in the threat
        ' header.
        Return My.Resources.Idioma.RiesgoResidual
    End Function


    ''' <summary>
    ''' Obtiene el valor: Fecha.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        ' Label that TextBox20 follows with a colon, to the left of the date that NOW() formats as
        ' dd/MM/yyyy.
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Obtiene el valor: Auditoría.
    ''' </summary>
    Public Shared Function Auditoria() As String
        ' Label that TextBox5 follows with a colon, to the left of the study name from
        ' NombreEstudioActual.
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Obtiene el nombre de la empresa con la que se adquirió la licencia.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim cfgEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        ' The DAO is created directly on each call. Because the footer expression "=Licencia()"
        ' runs for each page, the license query runs once per rendered page.
        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet
        ' Only Tables(0).Rows(0) of this result is read, through its nombreEmpresa column.
        dsLicencia = daoEmpresa.LicenciaAdquirida()

        ' The footer reads as the Licencia label, one space, then nombreEmpresa from the first
        ' row. It throws if LicenciaAdquirida returns no rows.
        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function


End Class
