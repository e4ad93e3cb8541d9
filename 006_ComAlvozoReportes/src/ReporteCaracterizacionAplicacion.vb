' Builds a Telerik report that characterizes the applications of one study, taking its rows from
' the characterization data-access service when the report is processed. The IdEmpresa and
' IdEstudio properties keep a backing field and copy their value into the report parameter of the
' same name. The shared functions supply localized captions from the Idioma resources, plus
' company and study names looked up through the business service locator. IdEstudio must be set
' before rendering, because NeedDataSource reads that field to fetch the rows.
Imports Telerik.Reporting.Drawing
Partial Public Class ReporteCaracterizacionAplicacion
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
        ' A null DataSource is what makes Telerik raise NeedDataSource, so the rows are loaded at
        ' processing time by the handler below.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field. This requires the report
            ' definition to declare a parameter named IdEmpresa.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        Dim servicioConfiguracion As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = servicioConfiguracion.CargarEmpresa(IdEmpresa)
        ' Reads only the first row of TblEmpresa. An id that loads no rows fails at this index
        ' instead of returning an empty name.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        ' Each of these caption functions returns the resource string for the current UI culture,
        ' so the report's labels follow the user's language.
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

    Private _idEstudio As Integer

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter named IdEstudio must exist in the report definition. The field set
            ' next is the value the data query actually uses.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer) As Object
        Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio
        Dim servicioEtapaUno As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        dsEstudio = servicioEtapaUno.CargarEstudio(IdEstudio)
        ' As with the company name, row 0 is assumed to exist for the given study id.
        Return dsEstudio.TblEstudio(0).nombreEstudio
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
    ''' Runs on the processing instance passed as sender. It queries by the IdEstudio field, not by
    ''' the parameter's current value.
    ''' </summary>
    Private Sub ReporteCaracterizacionProcesos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim servicio As AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoCaracterizacion)

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim dt As DataTable
        Dim BD As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        ' The first table of the query result is merged into a new table named "Table". This makes
        ' the name match the DataMember set below, whatever the source table is called.
        dt = New DataTable("Table")
        dt.Merge(servicio.ConsultaReporteCaracterizacionAplicacion(IdEstudio).Tables(0))
        processingReport.DataMember = "Table"
        ' Binding the processing instance rather than this definition leaves the definition's
        ' DataSource null, so NeedDataSource still fires on later renders.
        processingReport.DataSource = dt

    End Sub


End Class
