' Telerik report listing how the applications of one study are characterised. Setting IdEstudio or
' IdEmpresa also writes the value into the report parameter of the same name. When the engine
' raises NeedDataSource, the handler queries the characterisation DAO with IdEstudio and binds the
' first result table. The shared functions return localised labels, or look up study, company and
' licence names through the service locators. ExisteInfo runs the same query only to report
' whether it returns rows.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos



Partial Public Class audCaracterizacionAplicacion
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Backing field for IdEmpresa, written only by its setter after the report parameter has been
    ''' updated.
    ''' </summary>
    Private _idEmpresa As Int32

    Public Sub New()
        InitializeComponent()
        ' With no data source set at design time, the engine raises NeedDataSource, so the data
        ' always comes from the handler below.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so an exception from the parameter lookup
            ' leaves the field at its old value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Each label function reads the Idioma resource through My.Resources, so the text follows the
    ''' current UI culture.
    ''' </summary>
    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Loads the whole study and returns nombreEstudio from its first row as an untyped Object; a
    ''' study id with no row throws on the index.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Int32)
        Dim datos As DsEstudio
        Dim servicioProducto As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datos = servicioProducto.CargarEstudio(idEstudio)
        Return datos.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes the company name stored on the study row, not the one from the company configuration
    ''' service used by NombreEmpresaActual.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Int32)
        Dim datos As DsEstudio
        Dim servicioProducto As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datos = servicioProducto.CargarEstudio(idEstudio)
        Return datos.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Looks up by company id, not study id, and fails the same way as the study lookups when no
    ''' row comes back.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Int32)
        Dim servicioProducto As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datos As DsEmpresa
        datos = servicioProducto.CargarEmpresa(IdEmpresa)
        Return datos.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        ' Returns the short company-name resource entry.
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

#Region " Parametros "
    ''' <summary>
    ''' Backing field of IdEstudio, which the NeedDataSource handler and the report parameter both
    ''' depend on.
    ''' </summary>
    Private _idEstudio As Int32

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Same lookup and result as obtenerNombreEstudio.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Int32)
        Dim servicioProducto As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio
        datos = servicioProducto.CargarEstudio(IdEstudio)
        Return datos.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteCaracterizacionAplicacion() As String
        Return My.Resources.Idioma.ReporteCaracterizacionAplicacion
    End Function
    Public Shared Function NombreAplicacion() As String
        Return My.Resources.Idioma.NombreAplicacion
    End Function

    Public Shared Function ObjetivosAplicacion() As String
        Return My.Resources.Idioma.ObjetivosAplicacion
    End Function

    Public Shared Function InformacionManeja() As String
        Return My.Resources.Idioma.InformacionManeja
    End Function

    Public Shared Function ProcesoNegocioApoya() As String
        Return My.Resources.Idioma.ProcesoNegocioApoya
    End Function

    Public Shared Function EntradasAplicacion() As String
        Return My.Resources.Idioma.EntradasAplicacion
    End Function

    Public Shared Function SalidasAplicacion() As String
        Return My.Resources.Idioma.SalidasAplicacion
    End Function

    Public Shared Function ProveedoresAplicacion() As String
        Return My.Resources.Idioma.ProveedoresAplicacion
    End Function

    Public Shared Function ClientesAplicacion() As String
        Return My.Resources.Idioma.ClientesAplicacion
    End Function

    Public Shared Function NormatividadRige() As String
        Return My.Resources.Idioma.NormatividadRige
    End Function
    Public Shared Function Interna() As String
        Return My.Resources.Idioma.Interna
    End Function

    Public Shared Function Externa() As String
        Return My.Resources.Idioma.Externa
    End Function

    Public Shared Function Indicadores() As String
        Return My.Resources.Idioma.Indicadores
    End Function

    ''' <summary>
    ''' Binds to the processing report passed as sender, not to Me. The first table of the DAO
    ''' result is merged into a new table named "Table", which is the name DataMember then selects.
    ''' </summary>
    Private Sub ReporteCaracterizacionProcesos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim supervisor As IDaoCaracterizacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion)
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim baseDatos As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim registros As DataTable = New DataTable("Table")
        registros.Merge(supervisor.ConsultaReporteCaracterizacionAplicacion(IdEstudio).Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = registros
    End Sub

    ''' <summary>
    ''' Runs the full report query just to count rows: one or more rows gives True, an empty first
    ''' table gives False. The Boolean comes back as an untyped Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Int32)
        Dim supervisor As IDaoCaracterizacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion)
        Dim ds As DataSet
        ds = supervisor.ConsultaReporteCaracterizacionAplicacion(IdEstudio)
        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        ' Returns the ModuloAuditoria entry, not one named after this function.
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' The licence holder is the nombreEmpresa value in the first row from
    ''' DaoEmpresa.LicenciaAdquirida. It is appended after the localised label and a single space,
    ''' so a label "L" and a name "N" give "L N". An empty result throws.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmp As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoEmp.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region

End Class
