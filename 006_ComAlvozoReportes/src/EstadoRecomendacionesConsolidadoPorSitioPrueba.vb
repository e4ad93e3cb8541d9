' Defines a Telerik report that lists recommendation status consolidated by test site for one
' study, stage, follow-up type and responsibility type. Each filter property stores its value and
' also writes it into the report parameter of the same name. When Telerik raises NeedDataSource,
' the handler reads those stored values, queries the audit follow-up DAO and binds the first
' result table. Shared helpers supply label text from the Idioma resources, the study and company
' names, the latest cut-off date, a title chosen by follow-up type and the licence line.
' ExisteInfo lets a caller check for rows first, and the properties must be set before the report
' is processed.
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Text 'recuerden esta librería

Partial Public Class EstadoRecomendacionesConsolidadoPorSitioPrueba
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Clearing DataSource after InitializeComponent leaves the report without bound data, so
        ' Telerik raises NeedDataSource at processing time and the handler below supplies the
        ' rows.
        Me.DataSource = Nothing
    End Sub


    ''' <summary>
    ''' Backing field returned by IdEstudio; NeedDataSource reads the property rather than the
    ''' report parameter, so the setter keeps both in step.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written first, then the field; the other filter setters
            ' follow the same order.
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    'Se crea el parámetro IdEstudio
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' IdEmpresa only feeds the IdEmpresa report parameter; the query in NeedDataSource does not
    ''' receive it.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    'Se crea el parámetro IdEmpresa
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Besides filtering the query, this code selects the title returned by
    ''' TitMayorReporteEstadoRecomendacionesporEscenarioAFechaCorte.
    ''' </summary>
    Private _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return Me._tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            Me._tipoSeguimiento = value
        End Set
    End Property

    'Se crea el parámetro TipoSeguimiento
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    Private _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return Me._tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            Me._tipoResponsabilidad = value
        End Set
    End Property

    'Se crea el parámetro TipoResponsabilidad
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    ''' <summary>
    ''' Kept as a string and passed as text both to the report query and to CargarMaximaFechaCorte.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return Me._idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property

    'Se crea el parámetro Etapa
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Reads MaximaFechaCorte from the first row of the first table and keeps only its first ten
    ''' characters through Left, so a nineteen-character timestamp text is cut to its leading ten;
    ''' an empty result table makes Rows(0) throw.
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim DaoAudDaoEje As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        Dim ds As DataSet = DaoAudDaoEje.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Return Left(ds.Tables(0).Rows(0)("MaximaFechaCorte"), 10)
    End Function

    ''' <summary>
    ''' Resolves the stage-one risk service from the locator, loads the whole study dataset and
    ''' returns nombreEstudio from its first TblEstudio row.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim estudio As LogicaNegocio.DsEstudio
        Dim accionEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        accionEstudio = DirectCast(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        estudio = accionEstudio.CargarEstudio(idEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Repeats the same service lookup and study load as obtenerNombreEstudio, returning
    ''' nombreEmpresa from the study row instead.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim estudio As LogicaNegocio.DsEstudio
        Dim accionEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        accionEstudio = DirectCast(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        estudio = accionEstudio.CargarEstudio(idEstudio)
        Return estudio.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Returns the page label from the Idioma resources; the shared functions down to NoInformacion
    ''' follow the same pattern, each returning one resource string.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function EstadoAtencion() As String
        Return My.Resources.Idioma.EstadoAtencion
    End Function

    Public Shared Function Recomendacion() As String
        Return My.Resources.Idioma.Recomendacion
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Returns the ReporteEstadoRecomendacionesConsolidaSitio resource, whose name differs from
    ''' this function's.
    ''' </summary>
    Public Shared Function ReporteEstadoAtencionporSitio() As String
        Return My.Resources.Idioma.ReporteEstadoRecomendacionesConsolidaSitio
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    Public Shared Function SitiodePrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Maps the follow-up code to its execution title: "PC", "PS" and "CI" each select their own
    ''' resource, and any other value, including Nothing, returns the empty string.
    ''' </summary>
    Public Shared Function TitMayorReporteEstadoRecomendacionesporEscenarioAFechaCorte(ByVal TipoSeguimiento As String) As String
        Dim Titulo As String = ""
        If TipoSeguimiento = "PC" Then
            Titulo = My.Resources.Idioma.EjecucionSeguimientoPC
        ElseIf TipoSeguimiento = "PS" Then
            Titulo = My.Resources.Idioma.EjecucionSeguimientoPS
        ElseIf TipoSeguimiento = "CI" Then
            Titulo = My.Resources.Idioma.EjecucionSeguimientoCI
        End If
        Return Titulo
    End Function

    Protected Sub EstadoRecomendacionesPorSitioConsolidado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' sender is the processing-time instance, so DataSource and DataMember are set on it
        ' rather than on this definition object.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim DaoAudDaoEje As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        ' Filters come from the properties set by the caller; the last argument is an empty string
        ' here and in ExisteInfo, so both run the same query.
        Dim ds As DataSet = DaoAudDaoEje.ReporteEstadoRecomendacionesporSitioPrueba(IdEstudio, TipoResponsabilidad, TipoSeguimiento, IdEtapa, "")
        Dim dt As New DataTable("Table")
        ' Merging the first table into a new table named "Table" gives it the name DataMember
        ' expects, whatever the DAO called it; any other tables in the dataset are not bound.
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    ''' <summary>
    ''' Runs the same query as NeedDataSource with explicit arguments and returns True when the
    ''' first table has at least one row, so a caller can avoid rendering an empty report.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoResponsabilidad As String, ByVal TipoSeguimiento As String, ByVal IdEtapa As String)
        Dim DaoAudDaoEje As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        Dim ds As DataSet = DaoAudDaoEje.ReporteEstadoRecomendacionesporSitioPrueba(IdEstudio, TipoResponsabilidad, TipoSeguimiento, IdEtapa, "")
        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Returns the ModuloAuditoria resource, not a resource named ModuloDato.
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

    ''' <summary>
    ''' Builds the licence line as the Licencia resource text, one space, then nombreEmpresa from
    ''' the first row of the LicenciaAdquirida result; an empty table makes Rows(0) throw.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim configLicencia As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        configLicencia = DirectCast(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim DaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim misdatos As DataSet = DaoEmpresa.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia + " " & misdatos.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
