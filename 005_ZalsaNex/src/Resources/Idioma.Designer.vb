Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Web.Application.StronglyTypedResourceProxyBuilder", "9.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Partial Friend Class Idioma

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources.Idioma", Global.System.Reflection.Assembly.Load("App_GlobalResources"))
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property A() As String
            Get
                Return ResourceManager.GetString("A", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ActividadEmpresa() As String
            Get
                Return ResourceManager.GetString("ActividadEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AdicionaReferencia() As String
            Get
                Return ResourceManager.GetString("AdicionaReferencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AlertasSeguimiento() As String
            Get
                Return ResourceManager.GetString("AlertasSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AliasEmailOrigen() As String
            Get
                Return ResourceManager.GetString("AliasEmailOrigen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Alternativa() As String
            Get
                Return ResourceManager.GetString("Alternativa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AmenazasNoRelacionadas() As String
            Get
                Return ResourceManager.GetString("AmenazasNoRelacionadas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AnalisisHallazgos() As String
            Get
                Return ResourceManager.GetString("AnalisisHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Anuladas() As String
            Get
                Return ResourceManager.GetString("Anuladas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ApellidoUsuario() As String
            Get
                Return ResourceManager.GetString("ApellidoUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Aplazadas() As String
            Get
                Return ResourceManager.GetString("Aplazadas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ArchivoLogo() As String
            Get
                Return ResourceManager.GetString("ArchivoLogo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Areaobligatorio() As String
            Get
                Return ResourceManager.GetString("Areaobligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AreaResponsableImplantarObliga() As String
            Get
                Return ResourceManager.GetString("AreaResponsableImplantarObliga", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AreaResponsableSupervisarObliga() As String
            Get
                Return ResourceManager.GetString("AreaResponsableSupervisarObliga", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AreasSeleccionadasPruebas() As String
            Get
                Return ResourceManager.GetString("AreasSeleccionadasPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AreasSeleccionarPruebas() As String
            Get
                Return ResourceManager.GetString("AreasSeleccionarPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Areasyoficinas() As String
            Get
                Return ResourceManager.GetString("Areasyoficinas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AsignaOficina() As String
            Get
                Return ResourceManager.GetString("AsignaOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AsignarImpactos() As String
            Get
                Return ResourceManager.GetString("AsignarImpactos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AsuntoSeguimiento() As String
            Get
                Return ResourceManager.GetString("AsuntoSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AsuntoSeguimientoAA() As String
            Get
                Return ResourceManager.GetString("AsuntoSeguimientoAA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AsuntoSeguimientoRS() As String
            Get
                Return ResourceManager.GetString("AsuntoSeguimientoRS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoresAsignados() As String
            Get
                Return ResourceManager.GetString("AuditoresAsignados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoresAsignadosEmpresa() As String
            Get
                Return ResourceManager.GetString("AuditoresAsignadosEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoriaCerradaE5() As String
            Get
                Return ResourceManager.GetString("AuditoriaCerradaE5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoriaCerradaE6() As String
            Get
                Return ResourceManager.GetString("AuditoriaCerradaE6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoriaCerradaE7() As String
            Get
                Return ResourceManager.GetString("AuditoriaCerradaE7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoriaPlaneada() As String
            Get
                Return ResourceManager.GetString("AuditoriaPlaneada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditoriaTerminada() As String
            Get
                Return ResourceManager.GetString("AuditoriaTerminada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditorRegional() As String
            Get
                Return ResourceManager.GetString("AuditorRegional", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditorRemitente() As String
            Get
                Return ResourceManager.GetString("AuditorRemitente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AuditorSeguimiento() As String
            Get
                Return ResourceManager.GetString("AuditorSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BloqueoAuditoria() As String
            Get
                Return ResourceManager.GetString("BloqueoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAccionesM() As String
            Get
                Return ResourceManager.GetString("btnAccionesM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAccionesMejor() As String
            Get
                Return ResourceManager.GetString("btnAccionesMejor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAccionesTratamiento() As String
            Get
                Return ResourceManager.GetString("btnAccionesTratamiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAceptar() As String
            Get
                Return ResourceManager.GetString("btnAceptar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAdicionarAcc() As String
            Get
                Return ResourceManager.GetString("btnAdicionarAcc", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAdicionarOtro() As String
            Get
                Return ResourceManager.GetString("btnAdicionarOtro", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregar() As String
            Get
                Return ResourceManager.GetString("btnAgregar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregarAccion() As String
            Get
                Return ResourceManager.GetString("btnAgregarAccion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregarAlc() As String
            Get
                Return ResourceManager.GetString("btnAgregarAlc", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregarAud() As String
            Get
                Return ResourceManager.GetString("btnAgregarAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregarObj() As String
            Get
                Return ResourceManager.GetString("btnAgregarObj", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregarOtrosGastos() As String
            Get
                Return ResourceManager.GetString("btnAgregarOtrosGastos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAgregarResp() As String
            Get
                Return ResourceManager.GetString("btnAgregarResp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAmenazaRango() As String
            Get
                Return ResourceManager.GetString("btnAmenazaRango", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAmenazasAcciones() As String
            Get
                Return ResourceManager.GetString("btnAmenazasAcciones", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAnular() As String
            Get
                Return ResourceManager.GetString("btnAnular", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAplazar() As String
            Get
                Return ResourceManager.GetString("btnAplazar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnAsignarEmpresa() As String
            Get
                Return ResourceManager.GetString("btnAsignarEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnBuscar() As String
            Get
                Return ResourceManager.GetString("btnBuscar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCalcular() As String
            Get
                Return ResourceManager.GetString("btnCalcular", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCalcularSemReq() As String
            Get
                Return ResourceManager.GetString("btnCalcularSemReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCancelar() As String
            Get
                Return ResourceManager.GetString("btnCancelar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCargarDatos() As String
            Get
                Return ResourceManager.GetString("btnCargarDatos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCerrarEtapa() As String
            Get
                Return ResourceManager.GetString("btnCerrarEtapa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCerrarEtapa5() As String
            Get
                Return ResourceManager.GetString("btnCerrarEtapa5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCerrarEtapa6() As String
            Get
                Return ResourceManager.GetString("btnCerrarEtapa6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCerrarEtapa7() As String
            Get
                Return ResourceManager.GetString("btnCerrarEtapa7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCerrarplan() As String
            Get
                Return ResourceManager.GetString("btnCerrarplan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnControlesObjetivos() As String
            Get
                Return ResourceManager.GetString("btnControlesObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCostoControles() As String
            Get
                Return ResourceManager.GetString("btnCostoControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnEditarPesos() As String
            Get
                Return ResourceManager.GetString("btnEditarPesos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnEnvioRecordatorios() As String
            Get
                Return ResourceManager.GetString("btnEnvioRecordatorios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnEstadisticaAT() As String
            Get
                Return ResourceManager.GetString("btnEstadisticaAT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnGenerarGuia() As String
            Get
                Return ResourceManager.GetString("btnGenerarGuia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnGenerarReporte() As String
            Get
                Return ResourceManager.GetString("btnGenerarReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnGuardar() As String
            Get
                Return ResourceManager.GetString("btnGuardar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnGuardarAlternativa() As String
            Get
                Return ResourceManager.GetString("btnGuardarAlternativa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnGuardarManejabilidad() As String
            Get
                Return ResourceManager.GetString("btnGuardarManejabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnGuardarSelAmenaza() As String
            Get
                Return ResourceManager.GetString("btnGuardarSelAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnImprimir() As String
            Get
                Return ResourceManager.GetString("btnImprimir", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnInactivarEvento() As String
            Get
                Return ResourceManager.GetString("btnInactivarEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnIngresar() As String
            Get
                Return ResourceManager.GetString("btnIngresar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnListarModRiesgo() As String
            Get
                Return ResourceManager.GetString("btnListarModRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantCategoria() As String
            Get
                Return ResourceManager.GetString("btnMantCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoContacto() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoContacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoMacroprocesos() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoMacroprocesos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoMotivosSobretiempo() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoMotivosSobretiempo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoOficina() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoProceso() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoReqArchPermanente() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoReqArchPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoTiposAuditoria() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoTiposAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantenimientoUsuarios() As String
            Get
                Return ResourceManager.GetString("btnMantenimientoUsuarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantModelo() As String
            Get
                Return ResourceManager.GetString("btnMantModelo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantObjetivos() As String
            Get
                Return ResourceManager.GetString("btnMantObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMantRelacionModCat() As String
            Get
                Return ResourceManager.GetString("btnMantRelacionModCat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMostrarActivos() As String
            Get
                Return ResourceManager.GetString("btnMostrarActivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMostrarAgentes() As String
            Get
                Return ResourceManager.GetString("btnMostrarAgentes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMostrarControles() As String
            Get
                Return ResourceManager.GetString("btnMostrarControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnMostrarVulnerabilidades() As String
            Get
                Return ResourceManager.GetString("btnMostrarVulnerabilidades", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnPerfilRiesgo() As String
            Get
                Return ResourceManager.GetString("btnPerfilRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRegistrarEvento() As String
            Get
                Return ResourceManager.GetString("btnRegistrarEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRelacion() As String
            Get
                Return ResourceManager.GetString("btnRelacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRelacionActividadArea() As String
            Get
                Return ResourceManager.GetString("btnRelacionActividadArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRelacionActividadReq() As String
            Get
                Return ResourceManager.GetString("btnRelacionActividadReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRelacionAreaTipoArea() As String
            Get
                Return ResourceManager.GetString("btnRelacionAreaTipoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnRelacionFactorTA() As String
            Get
                Return ResourceManager.GetString("btnRelacionFactorTA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporte() As String
            Get
                Return ResourceManager.GetString("btnReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteActividades() As String
            Get
                Return ResourceManager.GetString("btnReporteActividades", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteAlcControlesPorAreaYAmenaza() As String
            Get
                Return ResourceManager.GetString("btnReporteAlcControlesPorAreaYAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteAlcControlesPorAreaYObjetivo() As String
            Get
                Return ResourceManager.GetString("btnReporteAlcControlesPorAreaYObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteAlcControlesPorEscenarioYAmenaza() As String
            Get
                Return ResourceManager.GetString("btnReporteAlcControlesPorEscenarioYAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteAlcControlesPorEscenarioYObjetivo() As String
            Get
                Return ResourceManager.GetString("btnReporteAlcControlesPorEscenarioYObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteAmenaza() As String
            Get
                Return ResourceManager.GetString("btnReporteAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteCategorias() As String
            Get
                Return ResourceManager.GetString("btnReporteCategorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteControlesEscenario() As String
            Get
                Return ResourceManager.GetString("btnReporteControlesEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteCostoBeneficio() As String
            Get
                Return ResourceManager.GetString("btnReporteCostoBeneficio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteCuantificacionControlesPorArea() As String
            Get
                Return ResourceManager.GetString("btnReporteCuantificacionControlesPorArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteCuantificacionControlesPorEscenario() As String
            Get
                Return ResourceManager.GetString("btnReporteCuantificacionControlesPorEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteCuantificacionControlesPorEstudio() As String
            Get
                Return ResourceManager.GetString("btnReporteCuantificacionControlesPorEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BtnReporteEmpresa() As String
            Get
                Return ResourceManager.GetString("BtnReporteEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteEscenarios() As String
            Get
                Return ResourceManager.GetString("btnReporteEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteEstadisticasAt() As String
            Get
                Return ResourceManager.GetString("btnReporteEstadisticasAt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteEstadisticasObjetivos() As String
            Get
                Return ResourceManager.GetString("btnReporteEstadisticasObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteEvaluacion() As String
            Get
                Return ResourceManager.GetString("btnReporteEvaluacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteGuiaControles() As String
            Get
                Return ResourceManager.GetString("btnReporteGuiaControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteHallazgos() As String
            Get
                Return ResourceManager.GetString("btnReporteHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteListaAt() As String
            Get
                Return ResourceManager.GetString("btnReporteListaAt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteObjetivos() As String
            Get
                Return ResourceManager.GetString("btnReporteObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReportePorAreas() As String
            Get
                Return ResourceManager.GetString("btnReportePorAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReportePorEscenarios() As String
            Get
                Return ResourceManager.GetString("btnReportePorEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteRecomendacionesVencidas() As String
            Get
                Return ResourceManager.GetString("btnReporteRecomendacionesVencidas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteRelacion() As String
            Get
                Return ResourceManager.GetString("btnReporteRelacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteRR() As String
            Get
                Return ResourceManager.GetString("btnReporteRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnReporteTipoAreas() As String
            Get
                Return ResourceManager.GetString("btnReporteTipoAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnSelCategorias() As String
            Get
                Return ResourceManager.GetString("btnSelCategorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnSelEstudio() As String
            Get
                Return ResourceManager.GetString("btnSelEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnUltimosMonitoreos() As String
            Get
                Return ResourceManager.GetString("btnUltimosMonitoreos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnVerAcciones() As String
            Get
                Return ResourceManager.GetString("btnVerAcciones", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnVerPromedioPE() As String
            Get
                Return ResourceManager.GetString("btnVerPromedioPE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnVolver() As String
            Get
                Return ResourceManager.GetString("btnVolver", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnVolverCaracterizacion() As String
            Get
                Return ResourceManager.GetString("btnVolverCaracterizacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property C() As String
            Get
                Return ResourceManager.GetString("C", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property calificacionPromediomenor() As String
            Get
                Return ResourceManager.GetString("calificacionPromediomenor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CambioContrasena() As String
            Get
                Return ResourceManager.GetString("CambioContrasena", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CantidadHoras() As String
            Get
                Return ResourceManager.GetString("CantidadHoras", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CantidadVeces() As String
            Get
                Return ResourceManager.GetString("CantidadVeces", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Caracteristica() As String
            Get
                Return ResourceManager.GetString("Caracteristica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CaracteristicaInformacion() As String
            Get
                Return ResourceManager.GetString("CaracteristicaInformacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CargarTrabajoAuditoria() As String
            Get
                Return ResourceManager.GetString("CargarTrabajoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CargoObligatorio() As String
            Get
                Return ResourceManager.GetString("CargoObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CausasHallazgoMotivos() As String
            Get
                Return ResourceManager.GetString("CausasHallazgoMotivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CerrarPlanAuditoriaObligatorio() As String
            Get
                Return ResourceManager.GetString("CerrarPlanAuditoriaObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chkNoControl() As String
            Get
                Return ResourceManager.GetString("chkNoControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CifraCritica() As String
            Get
                Return ResourceManager.GetString("CifraCritica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Cifrasverificar() As String
            Get
                Return ResourceManager.GetString("Cifrasverificar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ComentarioBackup() As String
            Get
                Return ResourceManager.GetString("ComentarioBackup", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ComentariodelAuditor() As String
            Get
                Return ResourceManager.GetString("ComentariodelAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Comollegoportal() As String
            Get
                Return ResourceManager.GetString("Comollegoportal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Concluido() As String
            Get
                Return ResourceManager.GetString("Concluido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConclusionAuditoria() As String
            Get
                Return ResourceManager.GetString("ConclusionAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConculsionObligatoria() As String
            Get
                Return ResourceManager.GetString("ConculsionObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConfiguraAlertasREcordatorios() As String
            Get
                Return ResourceManager.GetString("ConfiguraAlertasREcordatorios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConfirmarContrasena() As String
            Get
                Return ResourceManager.GetString("ConfirmarContrasena", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConsolidadoAuditores() As String
            Get
                Return ResourceManager.GetString("ConsolidadoAuditores", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConsolidadoHorasAuditores() As String
            Get
                Return ResourceManager.GetString("ConsolidadoHorasAuditores", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConsolidaPorTipoauditoria() As String
            Get
                Return ResourceManager.GetString("ConsolidaPorTipoauditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ContrasenaIncorrecta() As String
            Get
                Return ResourceManager.GetString("ContrasenaIncorrecta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlesTecnicasPC() As String
            Get
                Return ResourceManager.GetString("ControlesTecnicasPC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlesVerificados() As String
            Get
                Return ResourceManager.GetString("ControlesVerificados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlesVerificar() As String
            Get
                Return ResourceManager.GetString("ControlesVerificar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Controlesxamenaza() As String
            Get
                Return ResourceManager.GetString("Controlesxamenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlExisteEvaluado() As String
            Get
                Return ResourceManager.GetString("ControlExisteEvaluado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlExisteEvaluadoAltera() As String
            Get
                Return ResourceManager.GetString("ControlExisteEvaluadoAltera", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlInterno() As String
            Get
                Return ResourceManager.GetString("ControlInterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CopiaAuditoria() As String
            Get
                Return ResourceManager.GetString("CopiaAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CopiarAuditoria() As String
            Get
                Return ResourceManager.GetString("CopiarAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CopiarEstudio() As String
            Get
                Return ResourceManager.GetString("CopiarEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property costobeneficionorazonable() As String
            Get
                Return ResourceManager.GetString("costobeneficionorazonable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CostoporHorasObligatorio() As String
            Get
                Return ResourceManager.GetString("CostoporHorasObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CostoTotal() As String
            Get
                Return ResourceManager.GetString("CostoTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CostoUnitario() As String
            Get
                Return ResourceManager.GetString("CostoUnitario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Criterio() As String
            Get
                Return ResourceManager.GetString("Criterio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Criterios() As String
            Get
                Return ResourceManager.GetString("Criterios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CS() As String
            Get
                Return ResourceManager.GetString("CS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CSCobit() As String
            Get
                Return ResourceManager.GetString("CSCobit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CumplimientoPorArea() As String
            Get
                Return ResourceManager.GetString("CumplimientoPorArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DatosVerificados() As String
            Get
                Return ResourceManager.GetString("DatosVerificados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DatoVerificado() As String
            Get
                Return ResourceManager.GetString("DatoVerificado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Definitivo() As String
            Get
                Return ResourceManager.GetString("Definitivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dependencia() As String
            Get
                Return ResourceManager.GetString("Dependencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property desarrolloHallazgos() As String
            Get
                Return ResourceManager.GetString("desarrolloHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescribeControl() As String
            Get
                Return ResourceManager.GetString("DescribeControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescribeTecnica() As String
            Get
                Return ResourceManager.GetString("DescribeTecnica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property descripcionHallazgos() As String
            Get
                Return ResourceManager.GetString("descripcionHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Destinatario() As String
            Get
                Return ResourceManager.GetString("Destinatario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DestinatariosPendientesAA() As String
            Get
                Return ResourceManager.GetString("DestinatariosPendientesAA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DestinatariosPendientesRI() As String
            Get
                Return ResourceManager.GetString("DestinatariosPendientesRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DestinatariosPendientesRS() As String
            Get
                Return ResourceManager.GetString("DestinatariosPendientesRS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property detalleHallazgo() As String
            Get
                Return ResourceManager.GetString("detalleHallazgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DetalleHallazgosSitio() As String
            Get
                Return ResourceManager.GetString("DetalleHallazgosSitio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DetalleHorasAuditor() As String
            Get
                Return ResourceManager.GetString("DetalleHorasAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Direccion() As String
            Get
                Return ResourceManager.GetString("Direccion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Disenno() As String
            Get
                Return ResourceManager.GetString("Disenno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Documentado() As String
            Get
                Return ResourceManager.GetString("Documentado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpAmenazasElegiblesParaEstudio() As String
            Get
                Return ResourceManager.GetString("drpAmenazasElegiblesParaEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpAmenazasSelPorCategoriaEnEstudio() As String
            Get
                Return ResourceManager.GetString("drpAmenazasSelPorCategoriaEnEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpIncumplimientosPorDependencia() As String
            Get
                Return ResourceManager.GetString("drpIncumplimientosPorDependencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpIncumplimientosPorDependenciaControl() As String
            Get
                Return ResourceManager.GetString("drpIncumplimientosPorDependenciaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpIncumplimientosPorDependenciaReq() As String
            Get
                Return ResourceManager.GetString("drpIncumplimientosPorDependenciaReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpProgramacionGeneral() As String
            Get
                Return ResourceManager.GetString("drpProgramacionGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property drpRespuestasPorFactor() As String
            Get
                Return ResourceManager.GetString("drpRespuestasPorFactor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property E() As String
            Get
                Return ResourceManager.GetString("E", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EA() As String
            Get
                Return ResourceManager.GetString("EA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ejecucionseguimiento() As String
            Get
                Return ResourceManager.GetString("Ejecucionseguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ejecutadopor() As String
            Get
                Return ResourceManager.GetString("Ejecutadopor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ElminarTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("ElminarTipoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmailObligatorio() As String
            Get
                Return ResourceManager.GetString("EmailObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmailOrigen() As String
            Get
                Return ResourceManager.GetString("EmailOrigen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmailPruebaConfiguracion() As String
            Get
                Return ResourceManager.GetString("EmailPruebaConfiguracion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmpresaTrabaja() As String
            Get
                Return ResourceManager.GetString("EmpresaTrabaja", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmpresaTrabajaObligatorio() As String
            Get
                Return ResourceManager.GetString("EmpresaTrabajaObligatorio", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
