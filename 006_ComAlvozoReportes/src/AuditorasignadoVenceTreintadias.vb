Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion


''' <summary>
''' Printable list of recommendations grouped by Fields.idAuditor. The detail columns sit at the
''' same X offsets as the labels in the group header, so moving one means moving the other.
''' </summary>
Public Class AuditorasignadoVenceTreintadias
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' The sections are filled in InitializeComponent. ReportHeaderSection1 carries the titles,
    ''' module, study, company and report date. GroupHeaderSection1 carries the auditor line and the
    ''' column labels. DetailSection1 repeats once per data row. PageFooterSection1 carries the
    ''' license text and the page number.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox19 shows Licencia(), which runs a company query each time the expression is
    ''' evaluated, not once per report.
    ''' </summary>
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The colon is appended in the expression, as in TextBox15, TextBox16 and TextBox8, so the
    ''' resource strings hold bare labels. TextBox13 in the group header gets no colon.
    ''' </summary>
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox1 is the value beside the TextBox15 label. Labels start at 3.5 cm and values at 7.79
    ''' cm, on the same 0.37 cm row. TextBox16 and TextBox17 repeat this pattern one row lower, at
    ''' 1.16 cm.
    ''' </summary>
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox10 formats NOW() as dd/MM/yyyy, so it shows the moment of rendering, not any data
    ''' field.
    ''' </summary>
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Group1 keys on Fields.idAuditor. Each group header shows TextBox11, which joins nombreperfil
    ''' and NombreUsuario with " - ", followed by the column labels for that auditor's rows.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TxtTitMayor sits at y 3.87 cm, just above txtTitulo at 4.57 cm. Both are 21.79 cm wide and
    ''' centred, but only txtTitulo has an expression. TxtTitMayor's text comes from the
    ''' NeedDataSource handler.
    ''' </summary>
    Friend WithEvents TxtTitMayor As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Column pairs (label / detail): TextBox3/TextBox7 at 0.29 cm, 10.30 cm wide;
    ''' TextBox5/TextBox9 at 10.79 cm; TextBox12/TextBox20 at 14.58 cm; TextBox14/TextBox21 at 18.39
    ''' cm. Each date column is 3.60 cm wide, so the last ends at about 21.99 cm, inside the 22.3 cm
    ''' report width.
    ''' </summary>
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox20, TextBox21 and TextBox9 use the "{0:d}" short date format, so only the date part
    ''' prints, in the current culture's layout.
    ''' </summary>
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox

    'Required by the Telerik Reporting Designer
    'It can be modified using the Telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuditorasignadoVenceTreintadias))
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TxtTitMayor = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.7975175976753235R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox21, Me.TextBox20, Me.TextBox9, Me.TextBox7})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox21
        '
        Me.TextBox21.Format = "{0:d}"
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(18.38624382019043R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.10582010447978973R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.603174924850464R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Value = "=Fields.FechaCompromisoSupervisar"
        '
        'TextBox20
        '
        Me.TextBox20.Format = "{0:d}"
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.576720237731934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.10582010447978973R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.603174924850464R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Value = "=Fields.FechaCompromisoAuditorAsignado"
        '
        'TextBox9
        '
        Me.TextBox9.Format = "{0:d}"
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.79365062713623R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.10582010447978973R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.603174924850464R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Value = "=Fields.fechaCompromiso"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29100528359413147R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.10582010447978973R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.30009651184082R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Value = "=Fields.descripcion"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6265549659729004R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(18.589618682861328R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.02655513770878315R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.3998003005981445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29990383982658386R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(5.267724990844727R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.TextBox18, Me.TextBox1, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox2, Me.TextBox8, Me.TextBox10, Me.TxtTitMayor})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.ReportHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.20000004768371582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.56772518157959R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(21.789419174194336R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteResponsablesImplantar()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.775132179260254R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.StyleName = "PageInfo"
        Me.TextBox18.Value = "=FechaReporte() + "":"""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.785714149475098R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.3677249252796173R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.273445129394531R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=ModuloDato()"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.499999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.3677249252796173R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Style.Font.Bold = True
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=Modulo() + "":"""
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.499999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.StyleName = "PageInfo"
        Me.TextBox16.Value = "=Auditoria() + "":"""
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.785714149475098R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.273445129394531R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Style.Font.Bold = False
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=obtenerNombreEstudio(Cint(Parameters.idEstudio))"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.505290985107422R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.879898071289062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Value = "=obtenerNombreEmpresa(Cint(Parameters.idEstudio))"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.Font.Bold = True
        Me.TextBox8.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.505290985107422R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.775132179260254R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.399999618530273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TxtTitMayor
        '
        Me.TxtTitMayor.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.867724895477295R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTitMayor.Name = "TxtTitMayor"
        Me.TxtTitMayor.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(21.789419174194336R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTitMayor.Style.Color = System.Drawing.Color.DarkCyan
        Me.TxtTitMayor.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TxtTitMayor.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29990383982658386R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19979891180992126R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.09999942779541R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Style.Font.Bold = True
        Me.TextBox13.Value = "=Responsable()"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idAuditor")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.7997992038726807R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox13, Me.TextBox11, Me.TextBox14, Me.TextBox12, Me.TextBox5, Me.TextBox3})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.599999904632568R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19979891180992126R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.389419555664062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Value = "=Fields.nombreperfil + "" - "" + Fields.NombreUsuario"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(18.38624382019043R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9999997019767761R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.6031746864318848R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Style.Font.Bold = True
        Me.TextBox14.Value = "=FechaCompromisoSupervisor()"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.576720237731934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9999997019767761R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.6031746864318848R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Style.Font.Bold = True
        Me.TextBox12.Value = "=FechaCompromisoAuditor()"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.79365062713623R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9999997019767761R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.6031746864318848R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Value = "=FechaCompromiso()"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29100528359413147R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9999997019767761R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.30009651184082R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Style.Font.Bold = True
        Me.TextBox3.Value = "=Recomendaciones()"
        '
        'AuditorasignadoVenceTreintadias
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "TipoSeguimiento"
        reportParameter3.Name = "IdEstudio"
        reportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter4.Name = "TipoResponsabilidad"
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter3)
        Me.ReportParameters.Add(reportParameter4)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.Width = New Telerik.Reporting.Drawing.Unit(22.299999237060547R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' The public properties below must be set before rendering. NeedDataSource reads them to run
    ''' the query.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is Nothing, so leaving it empty here
        ' makes the data load at render time.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The NeedDataSource handler reads this property, not the report parameter. The header text
    ''' boxes read Parameters.idEstudio instead. Setting the property keeps both in step; writing
    ''' only to ReportParameters would leave the query on the old id.
    ''' </summary>
    Dim _idEstudio As Integer
    ''' <summary>
    ''' Each setter writes the report parameter first, then the backing field. The parameter name
    ''' must match one declared in InitializeComponent, or the lookup fails.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Because this is Protected, a subclass can change the parameter alone without touching
    ''' _idEstudio, leaving the two out of step.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Defaults to 0 until set. The setter writes it into the Integer-typed IdEmpresa parameter.
    ''' </summary>
    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    ''' <summary>
    ''' Stays Nothing until set. VB's = treats Nothing as an empty string, so the handler then
    ''' matches none of "CI", "PC" or "PS" and passes Nothing to the query.
    ''' </summary>
    Dim _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            Me.InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    ''' <summary>
    ''' Only passed through to the query; no branch in this class reads it.
    ''' </summary>
    Dim _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            Me.InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property

    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    ''' <summary>
    ''' Called from a header expression with Parameters.idEstudio. This assumes CargarEstudio
    ''' returns at least one row, and only the first row's name is used.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        ' Declared without As, so the function returns Object. The service is looked up again on
        ' every call.
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsE As DsEstudio

        dsE = servicioEtapaUno.CargarEstudio(idEstudio)

        Return dsE.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' This loads the same study record as obtenerNombreEstudio, so a render hits the service twice
    ''' for one id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)

        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsE As DsEstudio

        dsE = servicioEtapaUno.CargarEstudio(idEstudio)

        Return dsE.TblEstudio(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' These public shared functions are called by name from the report's text box expressions,
    ''' such as "=Pagina()". Renaming one breaks its expression at render time, not at compile time.
    ''' </summary>
    Public Shared Function Pagina() As String
        ' The expression "=Pagina() + PageNumber" joins this text directly to the number, so any
        ' separating space must be part of the resource itself.
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    Public Shared Function FechaCompromisoAuditor() As String
        Return My.Resources.Idioma.FechaCompromisoAuditor
    End Function

    Public Shared Function FechaCompromisoSupervisor() As String
        Return My.Resources.Idioma.FechaCompromisoSupervisor
    End Function

    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function


    Public Shared Function Areaorganizacional() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function Responsable() As String
        Return My.Resources.Idioma.Responsable
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function


    ''' <summary>
    ''' Supplies txtTitulo's fixed title, which is the same whatever the parameters are.
    ''' </summary>
    Public Shared Function ReporteResponsablesImplantar() As String
        Return My.Resources.Idioma.RecomendacionesAuditorAsignadoAVencerTreintaDias
    End Function

    ''' <summary>
    ''' These three are called from the NeedDataSource handler rather than from an expression, one
    ''' for each follow-up type it recognises.
    ''' </summary>
    Public Shared Function TitMayorReporteResponsablesImplantarCI() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesCI
    End Function

    Public Shared Function TitMayorReporteResponsablesImplantarPC() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPC
    End Function

    Public Shared Function TitMayorReporteResponsablesImplantarPS() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPS
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' This handler runs when the report is processed and receives the processing instance as
    ''' sender. The data source must be set on that instance, not on this definition.
    ''' </summary>
    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' The processing report is a separate object from Me. Properties such as IdEstudio are
        ' still read from this definition instance below.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        'Dao
        Dim _controlLogicoDeAccesoDatos As New audDaoPlanSeguimiento()

        Dim DtsPS As DataSet

        ' The study id is passed as a string because the query method takes its filters as text.
        DtsPS = _controlLogicoDeAccesoDatos.ReporteAuditorAsignadoVenceTreintadias(CStr(IdEstudio), TipoSeguimiento, TipoResponsabilidad)

        ' The table is named "Table" so that it matches the DataMember set below.
        Dim dt As DataTable = New DataTable("Table")

        ' Merging copies the first result table into a table named "Table", so the DataMember
        ' below can find it by that name.
        dt.Merge(DtsPS.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

        ' Only "CI", "PC" and "PS" set the upper title. Any other follow-up type leaves
        ' TxtTitMayor with no value, because the designer assigns none.
        If TipoSeguimiento = "CI" Then
            ' For example, TipoSeguimiento "PC" takes the second branch and sets the text from the
            ' PlaneacionSeguimientoRecomendacionesPC resource.
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarCI()
        ElseIf TipoSeguimiento = "PC" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPC()
        ElseIf TipoSeguimiento = "PS" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPS()
        End If


    End Sub

    ''' <summary>
    ''' This runs the same query as the report so a caller can skip rendering an empty report. It
    ''' returns True only when the first result table has at least one row.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)

        'Dao
        Dim _controlLogicoDeAccesoDatos = New audDaoPlanSeguimiento()
        ' The same DAO call and arguments as the handler, including the CStr conversion of the id,
        ' so the answer matches what rendering would load.
        Dim DtsPS As DataSet

        DtsPS = _controlLogicoDeAccesoDatos.ReporteAuditorAsignadoVenceTreintadias(CStr(IdEstudio), TipoSeguimiento, TipoResponsabilidad)

        ' Only Tables(0) is checked; any further tables in the DataSet are ignored. This matches
        ' the handler, which merges only Tables(0). For example, zero rows returns False, and
        ' three rows returns True. The function has no As clause, so the Boolean comes back boxed
        ' as Object.
        If DtsPS.Tables(0).Rows.Count > 0 Then

            Return True

        Else

            Return False

        End If

    End Function


    ''' <summary>
    ''' Modulo feeds the TextBox15 label and ModuloDato feeds the TextBox1 value beside it.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' This uses the first row of the licensed-company query for the footer text.
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim _daoEmpresa As DaoEmpresa = New DaoEmpresa()
        Dim dtsInfoEmpresa As DataSet
        ' The company name is taken from row 0 of the first table by the column name
        ' "nombreEmpresa". If the table is empty, Rows(0) throws and the footer cannot be
        ' evaluated.
        dtsInfoEmpresa = _daoEmpresa.LicenciaAdquirida()

        ' The resource text and the name are joined with a single space, so a resource value "A"
        ' and a name "B" give "A B".
        Return My.Resources.Idioma.Licencia & " " & dtsInfoEmpresa.Tables(0).Rows(0)("nombreEmpresa")

    End Function 'Licencia

End Class
