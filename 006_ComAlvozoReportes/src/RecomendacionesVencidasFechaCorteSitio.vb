' Builds a Telerik report of overdue recommendations for one study, follow-up type and cut-off
' date. Callers set the public properties, and each setter writes its value both to the report
' parameter of the same name and to a private field. When Telerik raises NeedDataSource, the
' handler reads those fields, runs the DAO query and binds the first result table to the report
' instance being processed. The shared functions return localized labels from My.Resources.Idioma
' or look up study, company, licence and latest cut-off data. ExisteInfo runs the same query as
' the handler so a caller can check for rows before showing the report.
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatos
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.Informacion
Imports Com.Alvozo.AccesoDatos.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class RecomendacionesVencidasFechaCorteSitio

#Region " Constructores "

    Public Sub New()

        InitializeComponent()

        'Es necesario para poder procesar el informe correctamente
        Me.DataSource = Nothing

    End Sub

#End Region

#Region " Propiedades "
    ''' <summary>
    ''' The getter returns the private field, not the report parameter. NeedDataSource reads these
    ''' fields, so the values that matter for the query are the ones last passed through the
    ''' setters.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The parameter is looked up by name, so this string must match a parameter declared in
        ' the report definition.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' IdEmpresa only reaches the report parameter; it is not passed to the query in
    ''' NeedDataSource.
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

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    ''' <summary>
    ''' Maps a follow-up code to its localized stage name: "CI" gives ControlInterno, "PC" gives
    ''' PruebasCumplimiento and "PS" gives PruebasSustantivas. Any other code, or Nothing, returns
    ''' an empty string.
    ''' </summary>
    Public Shared Function EtapaSeguimiento(ByVal TipoSeguimiento As String) As String
        Dim DescEtapa As String = ""
        If TipoSeguimiento = "CI" Then
            DescEtapa = My.Resources.Idioma.ControlInterno
        ElseIf TipoSeguimiento = "PC" Then
            DescEtapa = My.Resources.Idioma.PruebasCumplimiento
        ElseIf TipoSeguimiento = "PS" Then
            DescEtapa = My.Resources.Idioma.PruebasSustantivas
        End If
        Return DescEtapa
    End Function
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub
    ''' <summary>
    ''' Like IdEmpresa, IdEtapa is only stored and copied to its report parameter; the data query
    ''' does not use it.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As Integer)
            ' Because value is an Integer, overload resolution picks the Integer version of
            ' InicializarFechaCorte, which sets the "IdFechaCorte" parameter.
            InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property
    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub
    Public Property FechaCorte() As Date
        Get
            Return _fechaCorte
        End Get
        Set(ByVal value As Date)
            ' Here value is a Date, so the Date overload runs and sets the "FechaCorte" parameter.
            ' The two overloads share one name but write to different parameters.
            InicializarFechaCorte(value)
            _fechaCorte = value
        End Set
    End Property
    Protected Sub InicializarFechaCorte(ByVal fechaCorte As Date)
        Me.ReportParameters("FechaCorte").Value = fechaCorte
    End Sub
    ''' <summary>
    ''' Loads the study through the service locator and returns nombreEstudio from the first row, so
    ''' the study must exist. With no As clause, the function returns Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servSeguridad As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servSeguridad.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Despite its name, this takes a study id and returns the company name stored on that study's
    ''' row, not a value looked up by company id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servSeguridad As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servSeguridad.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' The shared functions from here on each return one localized string from My.Resources.Idioma,
    ''' so labels follow the current resource culture.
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
    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function
    Public Shared Function CargoRI() As String
        Return My.Resources.Idioma.CargoRI
    End Function
    Public Shared Function CargoAA() As String
        Return My.Resources.Idioma.CargoAA
    End Function
    Public Shared Function CargoRS() As String
        Return My.Resources.Idioma.CargoRS
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function Prioridad() As String
        Return My.Resources.Idioma.PrioridadRecomendacion
    End Function
    Public Shared Function Responsable() As String
        Return My.Resources.Idioma.ResponsableImplantar
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteRecomendacionesVencidas() As String
        Return My.Resources.Idioma.ReporteRecomendacionesVencidas
    End Function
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
    ''' Returns the latest cut-off for a study and stage as text, or an empty string when the query
    ''' returns no rows.
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim AccesoDato As New audDaoEjecucionSeguimiento()
        Dim respuesta As DataSet = AccesoDato.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Dim fechacorte As String = ""
        If respuesta.Tables(0).Rows.Count > 0 Then
            ' Keeps only the first ten characters of the value's text form; Left converts the
            ' field to a string before cutting it.
            fechacorte = Left(respuesta.Tables(0).Rows(0)("MaximaFechaCorte"), 10)
        Else
            fechacorte = ""
        End If
        Return fechacorte
    End Function
#End Region

    ''' <summary>
    ''' These fields store the last values passed through the setters and are the only inputs the
    ''' NeedDataSource handler uses.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _tipoSeguimiento As String
    Private _tipoResponsabilidad As String
    Private _idEtapa As String
    Private _idFechaCorte As Integer
    Private _fechaCorte As Date

    ''' <summary>
    ''' Telerik raises this event because the constructor leaves DataSource as Nothing. The data is
    ''' therefore fetched at render time, after the caller has set the properties.
    ''' </summary>
    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' The sender is the runtime processing instance, so binding data to it affects only this
        ' render and leaves the report definition unchanged.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)

        Dim audDaoEjecucionsegimiento As New audDaoEjecucionSeguimiento

        ' The arguments go in the order study, responsibility, follow-up type, cut-off date and
        ' cut-off id, which differs from the order of the properties.
        Dim dsResumen = audDaoEjecucionsegimiento.ReporteRecomendacionesPendientesPrueba(Me.IdEstudio, Me.TipoResponsabilidad, Me.TipoSeguimiento, Me.FechaCorte, Me.IdFechaCorte)

        ' Merging into a new table with a fixed name gives the bound data the name "Table",
        ' whatever the DAO named its own table, so the DataMember set below matches it.
        Dim dataTable As New DataTable("Table")
        dataTable.Merge(dsResumen.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dataTable

    End Sub
    ''' <summary>
    ''' Runs exactly the same query as the handler, using explicit arguments instead of instance
    ''' state. It returns True when the first table has at least one row. With no As clause, the
    ''' Boolean is returned as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaCorte As Date, ByVal idfechacorte As Integer)
        Dim audDaoEjecucionsegimiento As New audDaoEjecucionSeguimiento
        Dim dsResumen = audDaoEjecucionsegimiento.ReporteRecomendacionesPendientesPrueba(IdEstudio, TipoResponsabilidad, TipoSeguimiento, FechaCorte, idfechacorte)
        If dsResumen.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "Propiedades genericas"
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
    Public Shared Function Licencia() As String
        Dim servEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim AccesoDatos As DaoEmpresa = New DaoEmpresa()
        Dim respuesta As DataSet = AccesoDatos.LicenciaAdquirida
        ' Reads the company name from the first row of the acquired-licence data and appends it to
        ' the localized licence label with a single space between them.
        Return My.Resources.Idioma.Licencia & " " & respuesta.Tables(0).Rows(0)("nombreEmpresa")
    End Function
#End Region

End Class
