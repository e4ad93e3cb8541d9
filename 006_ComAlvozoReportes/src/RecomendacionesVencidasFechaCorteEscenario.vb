' Feeds a Telerik report of overdue recommendations per scenario for one study at a cut-off date.
' Callers set the typed properties. Each setter copies its value into the report parameter of the
' same name and then stores it. The constructor clears DataSource, so rows arrive later through
' the NeedDataSource handler, which queries the audit follow-up data access object with those
' property values. Shared helpers supply localized captions, the study and company names, the
' latest cut-off date, a row-existence check that runs the same query as the handler, and the
' license caption.
Imports Telerik.Reporting.Drawing

Partial Public Class RecomendacionesVencidasFechaCorteEscenario
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backing fields for the public properties. The getters return these rather than reading the
    ''' report parameters back, and the NeedDataSource handler reads the data through the
    ''' properties.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _tipoSeguimiento As String
    Private _tipoResponsabilidad As String
    Private _idFechaCorte As Integer
    Private _fechaCorte As Date
    Private _idEtapa As String

    ''' <summary>
    ''' Clearing DataSource after InitializeComponent makes Telerik raise NeedDataSource at
    ''' processing time, which is where this report loads its rows.
    ''' </summary>
    Public Sub New()
        'Llamada necesaria para el diseñador.
        InitializeComponent()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.DataSource = Nothing

    End Sub
    ''' <summary>
    ''' Every property setter here follows the same order: assign the report parameter, then store
    ''' the field. If the parameter assignment throws, the field keeps its previous value.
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
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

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
    ''' Maps a follow-up code to a localized stage name. "CI", "PC" and "PS" each select one
    ''' resource string. Any other code, including Nothing, returns the empty string.
    ''' </summary>
    Public Shared Function EtapaSeguimiento(ByVal TipoSeguimiento As String) As String
        Dim Etapa As String = ""

        If TipoSeguimiento = "CI" Then
            Etapa = My.Resources.Idioma.ControlInterno
        ElseIf TipoSeguimiento = "PC" Then
            Etapa = My.Resources.Idioma.PruebasCumplimiento
        ElseIf TipoSeguimiento = "PS" Then
            Etapa = My.Resources.Idioma.PruebasSustantivas
        End If

        Return Etapa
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
    ''' IdFechaCorte and FechaCorte share the overloaded InicializarFechaCorte. The argument type
    ''' decides which report parameter is written.
    ''' </summary>
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As Integer)
            ' An Integer value binds to the Integer overload, so this writes the "IdFechaCorte"
            ' parameter.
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
            ' A Date value binds to the Date overload, so this writes the "FechaCorte" parameter
            ' rather than "IdFechaCorte".
            InicializarFechaCorte(value)
            _fechaCorte = value
        End Set
    End Property

    Protected Sub InicializarFechaCorte(ByVal fechaCorte As Date)
        Me.ReportParameters("FechaCorte").Value = fechaCorte
    End Sub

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
    ''' <summary>
    ''' Resolves the stage-one risk service through the service locator, loads the study dataset and
    ''' reads nombreEstudio from its first row. The id must match a stored study, because row 0 is
    ''' read without a count check.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        Dim objServicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As LogicaNegocio.DsEstudio = objServicio.CargarEstudio(idEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Runs the same study load as obtenerNombreEstudio, so the parameter is a study id, not a
    ''' company id. It returns the company name stored on that study's first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim objServicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As LogicaNegocio.DsEstudio = objServicio.CargarEstudio(idEstudio)
        Return dsEstudio.TblEstudio(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' This function and the caption functions below each return one entry from
    ''' My.Resources.Idioma. Being Shared, they need no report instance.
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
    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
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
    ''' <summary>
    ''' The caption name differs from the resource key: Prioridad reads PrioridadRecomendacion.
    ''' Likewise, Responsable reads ResponsableImplantar and NombreEmpresa reads NombreEmpresaShort.
    ''' </summary>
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
    ''' <summary>
    ''' The three title functions match the CI, PC and PS follow-up codes used by EtapaSeguimiento,
    ''' with one planning title per stage.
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
    ''' Returns the latest cut-off date for a study and stage as text. It returns an empty string
    ''' when the query's first table has no rows.
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)

        Dim daoEjecucionSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        Dim ds As DataSet = daoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Dim fechaCorte As String = ""
        If ds.Tables(0).Rows.Count > 0 Then
            ' Keeps only the first ten characters of the value's string form, which trims the time
            ' part when the current culture writes the date portion in ten characters.
            ' Strings.Left returns shorter strings whole.
            fechaCorte = Strings.Left(CStr(ds.Tables(0).Rows(0).Item("MaximaFechaCorte")), 10)
        Else
            fechaCorte = ""
        End If
        Return fechaCorte
    End Function

    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report. Binding data to it affects this
        ' rendering, not the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)


        Dim audDaoEjecucionSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        ' The argument order is responsibility type before follow-up type, unlike the order of the
        ' properties' declarations.
        Dim Ds As DataSet = audDaoEjecucionSeguimiento.ReporteRecomendacionesPendientesEscenario(Me.IdEstudio, Me.TipoResponsabilidad, Me.TipoSeguimiento, Me.FechaCorte, Me.IdFechaCorte)
        ' Copies the first result table into a new table named "Table", so that the DataMember set
        ' below finds a table with that exact name inside the bound source.
        Dim dt As New DataTable("Table")
        dt.Merge(Ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    ''' <summary>
    ''' Runs the same query as the NeedDataSource handler with the same arguments. It returns True
    ''' only when that query's first table has at least one row. Callers can use it to decide
    ''' beforehand whether the report would be empty.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, _
                                            ByVal TipoSeguimiento As String, _
                                            ByVal TipoResponsabilidad As String, _
                                            ByVal FechaCorte As Date, _
                                            ByVal idfechacorte As Integer)
        Dim audDaoEjecucionSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        ' The parameter order here also differs from the DAO call: TipoResponsabilidad is passed
        ' before TipoSeguimiento.
        Dim Ds As DataSet = audDaoEjecucionSeguimiento.ReporteRecomendacionesPendientesEscenario(IdEstudio, TipoResponsabilidad, TipoSeguimiento, FechaCorte, idfechacorte)

        Dim existeInfoRecomendacion As Boolean
        If Ds.Tables(0).Rows.Count > 0 Then
            existeInfoRecomendacion = True
        Else
            existeInfoRecomendacion = False
        End If

        Return existeInfoRecomendacion
    End Function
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
    ''' Builds the license caption as the localized label, a space and nombreEmpresa from the first
    ''' row of the licensed-company dataset. The dataset must hold at least one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim ServicioEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim objdaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = objdaoEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function


End Class
