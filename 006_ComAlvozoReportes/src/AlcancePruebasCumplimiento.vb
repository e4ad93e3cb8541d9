Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data
Imports System.Data.OleDb
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.audEjecutarAuditoria
''' <summary>
''' Audit-scope report for one study. The caller sets IdEmpresa, IdEstudio and IdEtapa before
''' rendering, and the rows are loaded in NeedDataSource.
''' </summary>
Public Class AlcancePruebasCumplimiento
    Inherits Telerik.Reporting.Report
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    ''' <summary>
    ''' The title comes from the shared ReporteAlcancePruebasCumplimiento function, which the
    ''' expression calls by name, so renaming that function breaks the header.
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Its expression joins the localized Pagina label with PageNumber, so on page 3 it prints that
    ''' label followed by 3. It shares the page footer with TextBox19, which calls Licencia.
    ''' </summary>
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox10 prints the render-time date day first in dd/MM/yyyy form, beside the FechaReporte
    ''' label in TextBox18.
    ''' </summary>
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Each detail row sends Fields.idcontrol to the threats subreport as IdControl, along with the
    ''' company and study parameters.
    ''' </summary>
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    ''' <summary>
    ''' Grouping by idControl and then idTecnica prints one header per control and technique pair.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' The group header shows two label and value pairs. TextBox4 and TextBox5 hold the technique
    ''' label and idTecnica-nombre. TextBox6 and TextBox3 hold the control label and
    ''' idControl-descripcionControl.
    ''' </summary>
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' This instance is the ReportSource of SubReport1, so the same subreport definition renders
    ''' once per detail row, each time with that row's IdControl.
    ''' </summary>
    Friend WithEvents SubReporteAmenazasporControl1 As Com.Alvozo.Reportes.SubReporteAmenazasporControl
    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlcancePruebasCumplimiento))
        ReportParameter1 = New Telerik.Reporting.ReportParameter()
        ReportParameter2 = New Telerik.Reporting.ReportParameter()
        ReportParameter3 = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.SubReporteAmenazasporControl1 = New Com.Alvozo.Reportes.SubReporteAmenazasporControl()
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
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        CType(Me.SubReporteAmenazasporControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(1.1000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.00010000965994549915R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999995827674866R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdControl", "=Fields.idcontrol"))
        Me.SubReport1.ReportSource = Me.SubReporteAmenazasporControl1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(17.099800109863281R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6265549659729004R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.None
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.923051834106445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.02655513770878315R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.3998003005981445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29990383982658386R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.4000000953674316R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.TextBox18, Me.TextBox1, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox2, Me.TextBox8, Me.TextBox10})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        Me.ReportHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.None
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6000001430511475R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.699899673461914R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888863325119019R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteAlcancePruebasCumplimiento()"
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
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.785714149475098R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.36772492527961731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.2734451293945312R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=ModuloDato()"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.4999997615814209R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.36772492527961731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.1731457710266113R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Style.Font.Bold = True
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=Modulo() + "":"""
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.4999997615814209R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.1731457710266113R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.StyleName = "PageInfo"
        Me.TextBox16.Value = "=Auditoria() + "":"""
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.785714149475098R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.2734451293945312R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Style.Font.Bold = False
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=obtenerNombreEstudio(Cint(Parameters.idEstudio))"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.5052909851074219R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.8798980712890625R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Value = "=obtenerNombreEmpresa(Cint(Parameters.IdEstudio))"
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
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.5052909851074219R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.775132179260254R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.25333797931671143R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idControl"), New Telerik.Reporting.Data.Grouping("=Fields.idTecnica")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.832275390625R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.3004288673400879R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.032274842262268R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.799470901489258R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Value = "=Fields.idControl+ '-' + Fields.descripcionControl"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.199899822473526R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2322750985622406R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Font.Bold = True
        Me.TextBox4.Value = "=Tecnica() + "":"""
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.3004288673400879R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.23237521946430206R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.799470901489258R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Value = "=Fields.idTecnica+ '-'+ Fields.nombre"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.199899822473526R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.032274842262268R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.StyleName = "PageInfo"
        Me.TextBox6.Value = "=Control() + "":"""
        '
        'AlcancePruebasCumplimiento
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1, Me.ReportFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEtapa"
        ReportParameter3.Name = "IdEstudio"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        Me.Width = New Telerik.Reporting.Drawing.Unit(17.600000381469727R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.SubReporteAmenazasporControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing. Assigning a source here
        ' would stop the query from running.
        DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Backing value for IdEstudio. NeedDataSource reads it through the property to choose which
    ''' study's controls to load.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(value As Integer)
            ' Also writes the "IdEstudio" report parameter. The header expressions and SubReport1
            ' read that parameter, so renaming it in InitializeComponent breaks them.
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' In this report the IdEmpresa parameter feeds only SubReport1. The main query and the header
    ''' names are looked up by study instead.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is written before the field, so if that write throws, the property
            ' keeps its earlier value.
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Unlike the two integer identifiers, the stage is held as a String, and its report parameter
    ''' is declared without an Integer type.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa As String
        Get
            Return Me._idEtapa
        End Get
        Set(value As String)
            Me.InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Public and Shared so that Telerik expressions such as
    ''' obtenerNombreEstudio(Cint(Parameters.idEstudio)) can call it.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal codigoEstudio As Integer)
        ' The service is resolved and the study loaded on every call. TextBox17 and TextBox2 each
        ' call a loader, so one render loads the same study twice.
        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio
        datosEstudio = servicioEstudio.CargarEstudio(codigoEstudio)
        ' An unknown study returns no row, and indexing row 0 throws during the render.
        Return datosEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study code. The company name comes from the study's row, not from the IdEmpresa
    ''' parameter.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal codigoEstudio As Integer)
        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio
        datosEstudio = servicioEstudio.CargarEstudio(codigoEstudio)
        Return datosEstudio.TblEstudio(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' These label functions return text from the Idioma resources, so their wording follows the
    ''' resource culture in effect during the render. Layout expressions call them by name, which
    ''' ties their names to the designer strings.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function
    Public Shared Function FechaConsumo() As String
        Return My.Resources.Idioma.fechaconsumo
    End Function
    Public Shared Function precioUnitario() As String
        Return My.Resources.Idioma.preciounidad
    End Function
    Public Shared Function cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function
    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.TecnicaAuditoria
    End Function
    Public Shared Function control() As String
        Return My.Resources.Idioma.Control
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteAlcancePruebasCumplimiento() As String
        Return My.Resources.Idioma.AlacancePruebasCumplimiento
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    ''' <summary>
    ''' Supplies the value shown in TextBox1, next to the Modulo label in TextBox15.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' The footer's company name comes from DaoEmpresa.LicenciaAdquirida rather than from the
        ' IdEmpresa parameter. Because the expression sits in the page footer, it is evaluated for
        ' each page.
        Dim accesoEmpresa As New DaoEmpresa
        Dim dsEmpresa As DataSet = accesoEmpresa.LicenciaAdquirida()
        ' Reads the first row of the first table. An empty result throws while the page footer
        ' renders.
        Return CStr(My.Resources.Idioma.Licencia + " " & dsEmpresa.Tables(0).Rows(0)("nombreEmpresa"))
    End Function
    ''' <summary>
    ''' Runs when the engine needs rows and DataSource is still Nothing, as the constructor leaves
    ''' it. It builds a fresh DAO and a fresh table on every call.
    ''' </summary>
    Private Sub AlcancePruebasCumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim auditar As New audDaoControlesE6yE7
        Dim datos As DataSet
        Dim tabla As DataTable
        Dim idEtapaTexto As String = IdEtapa
        ' Reads the IdEstudio property, not the report parameter. Set it through the property so
        ' both agree.
        datos = auditar.ControlElegidoEtapa6(Me.IdEstudio, "")
        ' The data is set on the processing instance, not on this definition. The definition keeps
        ' no data, so every render queries again.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        tabla = New DataTable("Table")
        ' Merge copies the rows into a table whose name matches the DataMember below. If the study
        ' has no chosen controls, only the header sections render.
        tabla.Merge(datos.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla

    End Sub
End Class
