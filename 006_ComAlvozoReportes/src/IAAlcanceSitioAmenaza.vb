' Backs a Telerik report with typed properties for company, study, stage, site and level. Each
' setter copies its value into the report parameter of the same name, so callers set them before
' the report renders. Shared functions give report expressions localized label text from
' resources. Other shared functions look up the company name, study name and licensed company name
' through the service locator or a data access object. At render time the NeedDataSource handler
' reads four of those parameters back from the report being processed.
Imports Com.Alvozo.LogicaNegocio
Imports System.Data


Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Imports Com.Alvozo.LogicaNegocio.Auditoria
Imports System

Partial Public Class IAAlcanceSitioAmenaza
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the report parameter before the backing field, so if writing the parameter
    ''' throws, the property keeps its previous value. The other four properties follow the same
    ''' order.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Stage and level identifiers are strings, unlike the integer ids, and are passed to their
    ''' parameters unchanged.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Private _idSitio As Integer
    Public Property IdSitio() As Integer
        Get
            Return _idSitio
        End Get
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitio = value
        End Set
    End Property

    Private _idNivel As String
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
    ''' These helpers look up report parameters by name, so each name must match a parameter defined
    ''' on the report.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Protected Sub InicializarSitio(ByVal idSitio As Integer)
        Me.ReportParameters("IdSitio").Value = idSitio
    End Sub

    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub

    ''' <summary>
    ''' Loads the company through the configuration service and returns the name from the first row
    ''' of its table. If the table has no rows, indexing row 0 throws. With no declared return type,
    ''' VB returns it as Object.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim DatosEmpresa1 As IConfiguracionEmpresa
        DatosEmpresa1 = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)


        Dim dsEmpresa As DsEmpresa = DatosEmpresa1.CargarEmpresa(IdEmpresa)

        Return dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Function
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
    ''' Resolves the risk-management stage-one service and returns the name from the first row of
    ''' the loaded study table. An empty table makes the row 0 access throw.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim dsEstudio As DsEstudio
        Dim Estudio1 As ISistemaGestionRiesgosEtapaUno
        Estudio1 = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = Estudio1.CargarEstudio(IdEstudio)

        Return dsEstudio.TblEstudio(0).nombreEstudio

    End Function

    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.AlcancePrueba
    End Function
    Public Shared Function TextoAlcance() As String
        Return My.Resources.Idioma.AlcanceEtapa7
    End Function
    ''' <summary>
    ''' The sender is the processing instance of the report, not this definition object. Its
    ''' parameter values are the ones set through the properties above, or by the viewer. Each value
    ''' is turned into text with ToString.
    ''' </summary>
    Protected Sub AlcanceInformeAuditoria_NeedDataSource(ByVal sender As Object,
                                ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim estudio As String
        Dim empresa As String
        Dim etapa As String
        Dim sitio As String

        estudio = processingReport.Parameters("IdEstudio").ToString()
        empresa = processingReport.Parameters("IdEmpresa").ToString()
        etapa = processingReport.Parameters("IdEtapa").ToString()
        sitio = processingReport.Parameters("IdSitio").ToString()

    End Sub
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
    ''' Builds the license caption from the resource label, a space, and the nombreEmpresa column of
    ''' the first row of the first table returned by LicenciaAdquirida. For example, label "L" and
    ''' name "N" give "L N". A result with no tables or no rows throws.
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim DatosEmpresa As IConfiguracionEmpresa
        DatosEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        Dim dsLicencia As DataSet = daoEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
