Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Usuario
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
''' <summary>
''' This is the table-of-contents page, with items 1 to 3 for objective, scope and results. The
''' shared functions are called by name from the text box expressions.
''' </summary>
Public Class TablaContenido
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' DetailSection1 is the report's only section, 14.3 cm tall, and it holds all seven text
    ''' boxes.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    ''' <summary>
    ''' TextBox17 is the centred bold heading, and its value comes from TablaDeContenido().
    ''' </summary>
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox1 to TextBox3 hold the entry text at a left offset of 0.76 cm. Each shares its top
    ''' (1.78, 2.79 and 3.81 cm) with one of TextBox4 to TextBox6, which print the fixed numbers
    ''' "1.", "2." and "3." at 0.25 cm, so moving an entry means moving its number as well.
    ''' </summary>
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' These fields mirror the report parameters of the same names, which each property setter
    ''' keeps in step.
    ''' </summary>
    Dim _idEmpresa As Int32
    ''' <summary>
    ''' The stage and level are kept as strings, so a code such as "040406" keeps its leading zero
    ''' and compares as text in Objetivo and InformeNivel.
    ''' </summary>
    Dim _idEstudio As Int32
    Dim _idEtapa As String
    Dim _idNivel As String
    ''' <summary>
    ''' After construction the four report parameters exist with their names and types, but they
    ''' receive values only through the Id properties below.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Telerik Reporting Designer.
        Me.InitializeComponent()

    End Sub

    'Required by the Telerik Reporting Designer
    'NOTE: The following procedure is required by the telerik Reporting Designer
    'and it can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.TextBox17 = New Telerik.Reporting.TextBox
        Me.TextBox1 = New Telerik.Reporting.TextBox
        Me.TextBox2 = New Telerik.Reporting.TextBox
        Me.TextBox3 = New Telerik.Reporting.TextBox
        Me.TextBox4 = New Telerik.Reporting.TextBox
        Me.TextBox5 = New Telerik.Reporting.TextBox
        Me.TextBox6 = New Telerik.Reporting.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(14.300000190734863, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox17, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.25396761298179626, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.04391860961914, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Style.Font.Bold = True
        Me.TextBox17.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=TablaDeContenido()"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7619048357009888, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.7777777910232544, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.535981178283691, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=Objetivo(Parameters.IdEtapa, Parameters.IdNivel)"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7619048357009888, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7936511039733887, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.535981178283691, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = False
        Me.TextBox2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox2.StyleName = "PageInfo"
        Me.TextBox2.Value = "=Alcance()"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7619048357009888, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.809523820877075, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.535981178283691, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Style.Font.Bold = False
        Me.TextBox3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox3.StyleName = "PageInfo"
        Me.TextBox3.Value = "=Resultado() + "" - "" + InformeNivel(Parameters.IdNivel)"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.7777777910232544, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5077366232872009, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.507936418056488, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Value = "1."
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7936511039733887, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5077366232872009, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.507936418056488, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Value = "2."
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.809523820877075, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5077366232872009, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.507936418056488, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Value = "3."
        '
        'TablaContenido
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "IdEstudio"
        reportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter3.Name = "IdEtapa"
        reportParameter4.Name = "IdNivel"
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter3)
        Me.ReportParameters.Add(reportParameter4)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.507936477661133, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' The getter returns the cached field, not ReportParameters, so a value written straight into
    ''' ReportParameters("IdEmpresa") is not seen here. The other three properties behave the same
    ''' way.
    ''' </summary>
    Public Property IdEmpresa() As Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Int32)
            ' The report parameter is set before the field because the text box expressions read
            ' Parameters.IdNivel and Parameters.IdEtapa, not these fields.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Public Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Int32)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Public Property IdNivel() As String
        Get
            Return _idNivel
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _idNivel = value
        End Set
    End Property
    ''' <summary>
    ''' Each Inicializar method writes one parameter by the name given in InitializeComponent, so
    ''' renaming a parameter there also means changing the string here.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub
    ''' <summary>
    ''' No return type is declared, so the caller gets Object.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Int32)
        Dim odsEmpresa As DsEmpresa
        Dim ConfigEmpresa As IConfiguracionEmpresa
        ' The company configuration service is looked up by key, and the company dataset is then
        ' loaded by id.
        ConfigEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        odsEmpresa = ConfigEmpresa.CargarEmpresa(IdEmpresa)
        ' This reads the first row only and fails when the company id matches no row.
        Return odsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Pagina and the other argument-free functions return strings from the Idioma resources, so
    ''' the text follows the culture used for resource lookup.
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
    ''' <summary>
    ''' This follows the same pattern as NombreEmpresaActual, but it goes through the stage-one
    ''' risk-management service and reads the study table.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Int32)
        Dim odsEstudio As DsEstudio
        Dim SistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno
        SistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        odsEstudio = SistemaGestionRiesgosEtapaUno.CargarEstudio(IdEstudio)
        ' This reads the first row only and fails when the study id matches no row.
        Return odsEstudio.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' This supplies the heading text shown in TextBox17.
    ''' </summary>
    Public Shared Function TablaDeContenido() As String
        Return My.Resources.Idioma.TabladeContenido
    End Function
    ''' <summary>
    ''' TextBox1 calls this with Parameters.IdEtapa and Parameters.IdNivel. For example, ("040406",
    ''' "EC") returns the compliance-test objective, because the level is checked only for stage
    ''' 040407, while ("040407", "EC") returns "".
    ''' </summary>
    Public Shared Function Objetivo(ByVal IdEtapa As String, Optional ByVal IdNivel As String = "") As String
        Dim ObjetivoTexto As String = ""
        ' Only these two stage codes yield text. 040407 gives the substantive-test objective
        ' unless the level is "EC", and any other stage gives an empty string, so section 1 can
        ' print blank.
        If IdEtapa = "040406" Then
            Return My.Resources.Idioma.ObjetivoPruebaCumplimiento
        ElseIf IdEtapa = "040407" Then
            ' Visual Basic string comparison treats Nothing as "", so an unset level passes this
            ' test and still gets the substantive-test objective.
            If IdNivel <> "EC" Then
                ObjetivoTexto = My.Resources.Idioma.ObjetivoPruebaSustantiva
            End If
        End If
        Return ObjetivoTexto
    End Function
    ''' <summary>
    ''' This is the text for section 2; it takes no parameters, so it is the same for every stage
    ''' and level.
    ''' </summary>
    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.AlcancePrueba
    End Function
    ''' <summary>
    ''' TextBox3 joins this with " - " and InformeNivel(Parameters.IdNivel). For level "AC" that
    ''' prints the result label, then " - ", then NivelInformeAC.
    ''' </summary>
    Public Shared Function Resultado() As String
        Return My.Resources.Idioma.ResultadoPrueba
    End Function
    Public Shared Function InformeNivel(ByVal IdNivel As String) As String
        Dim NivelInforme As String = ""
        ' Only SA, AS and AC map to a label. Any other level, including Nothing, returns an empty
        ' string, and section 3 then ends in a bare " - ".
        Select Case IdNivel
            Case "SA"
                NivelInforme = My.Resources.Idioma.NivelInformeSA
            Case "AS"
                NivelInforme = My.Resources.Idioma.NivelInformeAS
            Case "AC"
                NivelInforme = My.Resources.Idioma.NivelInformeAC
        End Select
        Return NivelInforme
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' This builds the Licencia resource label, a space, and then the nombreEmpresa column of the
    ''' licence row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim odsLicencia As System.Data.DataSet
        Dim DaoConfiguracionArchivos As IConfiguracionEmpresa
        DaoConfiguracionArchivos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoConfiguracionEmpresa As DaoEmpresa = New DaoEmpresa()
        odsLicencia = DaoConfiguracionEmpresa.LicenciaAdquirida()
        ' The licence name comes from the first row of the first table, so an empty result throws
        ' instead of returning a label alone.
        Return My.Resources.Idioma.Licencia & " " & odsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
