Imports Spring.Context
Imports Spring.Context.Support

''' <summary>
''' Object names for the Spring.NET container, plus the one lookup that resolves them. Each value
''' equals its field name. Visual Basic field names cannot repeat, even in different case, so no two
''' constants here share a value; keep that rule when adding a name.
''' </summary>
Public Class LocalizadorAccesoDatos


    ''' <summary>
    ''' Declaration order has no effect; only the string matters. This plural name is a different
    ''' key from DaoObjetivoAuditoria and from the other aud names further down.
    ''' </summary>
    Public Shared audDaoObjetivosAuditoria As String = "audDaoObjetivosAuditoria"
    ''' <summary>
    ''' Not a DAO name. ObtenerServicio resolves any object the container defines, whatever its
    ''' kind.
    ''' </summary>
    Public Shared DataBase As String = "DataBase"
    ''' <summary>
    ''' Each name here is a Public Shared field, not a Const or ReadOnly value. Callers therefore
    ''' read the field's current string when they pass it to ObtenerServicio, and are not using a
    ''' copy fixed when they were compiled. Any code that assigns a new string to a field changes
    ''' what every later lookup through that field resolves, for the rest of the process.
    ''' </summary>
    Public Shared DaoEmpresa As String = "DaoEmpresa"
    ''' <summary>
    ''' DaoMacroproceso and audDaoMacroproceso are two keys. A caller that means one and passes the
    ''' other gets whatever the container binds to the other string.
    ''' </summary>
    Public Shared DaoMacroproceso As String = "DaoMacroproceso"
    Public Shared DaoRangoPerdida As String = "DaoRangoPerdida"
    Public Shared DaoFrecuenciaAmenaza As String = "DaoFrecuenciaAmenaza"
    Public Shared DaoImpacto As String = "DaoImpacto"
    Public Shared DaoZonaGeografica As String = "DaoZonaGeografica"
    ''' <summary>
    ''' Used exactly as spelled. A lookup with any other ending or casing asks the container for a
    ''' different name.
    ''' </summary>
    Public Shared DaoFactorI As String = "DaoFactorI"
    Public Shared DaoTipoEmpresa As String = "DaoTipoEmpresa"
    Public Shared DaoSectorEconomico As String = "DaoSectorEconomico"
    ''' <summary>
    ''' Pairs with audDaoTipoMacroproceso in the aud block. The two strings differ only by the
    ''' lower-case prefix, which is part of the key.
    ''' </summary>
    Public Shared DaoTipoMacroproceso As String = "DaoTipoMacroproceso"
    Public Shared DaoMetodoEvaluacion As String = "DaoMetodoEvaluacion"
    Public Shared DaoAreaOrganizacional As String = "DaoAreaOrganizacional"
    Public Shared DaoFuncionario As String = "DaoFuncionario"
    Public Shared DaoCorreo As String = "DaoCorreo"
    Public Shared DaoCargo As String = "DaoCargo"
    Public Shared DaoAmenaza As String = "DaoAmenaza"
    Public Shared DaoControl As String = "DaoControl"
    Public Shared DaoClaseControl As String = "DaoClaseControl"
    Public Shared DaoEfectividadControl As String = "DaoEfectividadControl"
    Public Shared DaoManejabilidadRiesgoResidual As String = "DaoManejabilidadRiesgoResidual"
    Public Shared DaoEstadoRiesgo As String = "DaoEstadoRiesgo"
    Public Shared DaoEfectividadTratamiento As String = "DaoEfectividadTratamiento"
    Public Shared DaoPrioridadAccionTratamiento As String = "DaoPrioridadAccionTratamiento"
    Public Shared DaoEstadoRecomendacion As String = "DaoEstadoRecomendacion"
    ''' <summary>
    ''' Sharing the word Control with DaoControl, DaoClaseControl and DaoEfectividadControl does not
    ''' group these names in any way. ObtenerServicio hands the whole string to the container, so
    ''' each is resolved on its own.
    ''' </summary>
    Public Shared DaoObjetivoControl As String = "DaoObjetivoControl"
    Public Shared DaoTipoControl As String = "DaoTipoControl"
    Public Shared DaoActivoImpactado As String = "DaoActivoImpactado"
    Public Shared DaoAgenteGenerador As String = "DaoAgenteGenerador"
    Public Shared DaoCategoriaRiesgo As String = "DaoCategoriaRiesgo"
    Public Shared DaoSegmento As String = "DaoSegmento"
    Public Shared DaoEscenario As String = "DaoEscenario"
    Public Shared DaoDescripcion As String = "DaoDescripcion"
    Public Shared DaoRiesgoAmenaza As String = "DaoRiesgoAmenaza"
    ''' <summary>
    ''' DaoEscenarioObjetivo, DaoEscenarioObjetivoEstudio and DaoEstudioAmenazaObjetivo all contain
    ''' Objetivo. Where Estudio sits decides the key: appended, as in DaoEscenarioObjetivoEstudio,
    ''' or leading, as in the Estudio names, it gives a different string each time.
    ''' </summary>
    Public Shared DaoEscenarioObjetivo As String = "DaoEscenarioObjetivo"
    Public Shared DaoProbabilidad As String = "DaoProbabilidad"
    Public Shared DaoAlternativaTratamiento As String = "DaoAlternativaTratamiento"
    Public Shared DaoEvaluacionAmenazas As String = "DaoEvaluacionAmenazas"
    Public Shared DaoAmenazaControl As String = "DaoAmenazaControl"
    Public Shared DaoRespuesta As String = "DaoRespuesta"
    ''' <summary>
    ''' DaoEstudio and audDaoEstudio, further down, are separate lookups. Code that works with both
    ''' has to pick the field deliberately.
    ''' </summary>
    Public Shared DaoEstudio As String = "DaoEstudio"
    Public Shared DaoEstudioEscenario As String = "DaoEstudioEscenario"
    Public Shared DaoCaracterizacion As String = "DaoCaracterizacion"
    Public Shared DaoEstudioArea As String = "DaoEstudioArea"
    Public Shared DaoRiesgoInherente As String = "DaoRiesgoInherente"
    Public Shared DaoCategoriaRiesgoEstudio As String = "DaoCategoriaRiesgoEstudio"
    Public Shared DaoPriorizaCategoria As String = "DaoPriorizaCategoria"
    ''' <summary>
    ''' DaoEstudioAmenaza is the stem of the names below that add Vulnerabilidad, Agente, Activo,
    ''' Area, Escenario, Objetivo, Control, Alternativa or Oficina. Each combination exists only as
    ''' its own full string, so a new one needs its own field holding the whole concatenated value.
    ''' </summary>
    Public Shared DaoEstudioAmenaza As String = "DaoEstudioAmenaza"
    Public Shared DaoVulnerabilidad As String = "DaoVulnerabilidad"
    ''' <summary>
    ''' Differs from DaoRiesgoAmenaza only by the Estudio prefix. Passing the shorter field where
    ''' this one is meant resolves a different object without any error.
    ''' </summary>
    Public Shared DaoEstudioRiesgoAmenaza As String = "DaoEstudioRiesgoAmenaza"
    Public Shared DaoEstudioAmenazaVulnerabilidad As String = "DaoEstudioAmenazaVulnerabilidad"
    Public Shared DaoEstudioAmenazaAgente As String = "DaoEstudioAmenazaAgente"
    Public Shared DaoEstudioAmenazaActivo As String = "DaoEstudioAmenazaActivo"
    Public Shared DaoEstudioAmenazaArea As String = "DaoEstudioAmenazaArea"
    ''' <summary>
    ''' Amenaza comes before Escenario here. DaoEstudioEscenario and
    ''' DaoEstudioEscenarioAmenazaControl put Escenario first. Building a name by swapping that word
    ''' order, for example DaoEstudioEscenarioAmenaza, gives a string that is not declared here.
    ''' </summary>
    Public Shared DaoEstudioAmenazaEscenario As String = "DaoEstudioAmenazaEscenario"
    Public Shared DaoIncidenteSeguridad As String = "DaoIncidenteSeguridad"
    Public Shared DaoTipoRiesgo As String = "DaoTipoRiesgo"
    Public Shared DaoCriticidad As String = "DaoCriticidad"
    Public Shared DaoEscenarioArea As String = "DaoEscenarioArea"
    Public Shared DaoEscenarioCategoria As String = "DaoEscenarioCategoria"
    Public Shared DaoAreaCategoria As String = "DaoAreaCategoria"
    Public Shared DaoEscenarioObjetivoEstudio As String = "DaoEscenarioObjetivoEstudio"
    Public Shared DaoEstudioAgente As String = "DaoEstudioAgente"
    Public Shared DaoEstudioAmenazaObjetivo As String = "DaoEstudioAmenazaObjetivo"
    Public Shared DaoEstudioAgenteSegmento As String = "DaoEstudioAgenteSegmento"
    Public Shared DaoFrecuenciaAplicacionControl As String = "DaoFrecuenciaAplicacionControl"
    Public Shared DaoEstudioControl As String = "DaoEstudioControl"
    ''' <summary>
    ''' DaoAmenazaControl, this name and DaoEstudioEscenarioAmenazaControl just below nest by
    ''' prefix. Each longer name is a separate key and is not derived from the shorter one.
    ''' </summary>
    Public Shared DaoEstudioAmenazaControl As String = "DaoEstudioAmenazaControl"
    Public Shared DaoEficiencia As String = "DaoEficiencia"
    Public Shared DaoEstudioEscenarioAmenazaControl As String = "DaoEstudioEscenarioAmenazaControl"
    Public Shared DaoEvaluacionProteccionOfrecida As String = "DaoEvaluacionProteccionOfrecida"
    Public Shared DaoAccionTratamiento As String = "DaoAccionTratamiento"
    Public Shared DaoEstudioAmenazaAlternativa As String = "DaoEstudioAmenazaAlternativa"
    Public Shared DaoPlanManejoRiesgo As String = "DaoPlanManejoRiesgo"
    ''' <summary>
    ''' DaoMotivoEstadoRecomendacion and the later DaoMotivoEstadoAccionBcp and
    ''' DaoMotivoEstadoAccionAuditoria share the MotivoEstado stem but remain three distinct names.
    ''' </summary>
    Public Shared DaoMotivoEstadoRecomendacion As String = "DaoMotivoEstadoRecomendacion"
    Public Shared DaoAlcanceDeControles As String = "DaoAlcanceDeControles"
    Public Shared DaoOficina As String = "DaoOficina"
    Public Shared DaoEstudioAreaControl As String = "DaoEstudioAreaControl"
    Public Shared DaoMonitoreoRiesgos As String = "DaoMonitoreoRiesgos"
    Public Shared DaoEstudioOficina As String = "DaoEstudioOficina"
    Public Shared DaoEstudioAmenazaOficina As String = "DaoEstudioAmenazaOficina"
    Public Shared DaoGuiaAutoaseguramientoControl As String = "DaoGuiaAutoaseguramientoControl"
    Public Shared DaoImplantacionControl As String = "DaoImplantacionControl"
    Public Shared DaoProteccionExistenteRiesgoResidual As String = "DaoProteccionExistenteRiesgoResidual"
    ''' <summary>
    ''' Three keys share this stem: DaoMotivoIncumplimiento, DaoMotivoIncumplimientoBcp and
    ''' DaoMotivoIncumplimientoSGR. Choosing among them is the caller's job, because nothing here
    ''' maps one to another.
    ''' </summary>
    Public Shared DaoMotivoIncumplimiento As String = "DaoMotivoIncumplimiento"
    Public Shared DaoFactorImpactadoEstudioAmenaza As String = "DaoFactorImpactadoEstudioAmenaza"
    Public Shared DaoCostoControl As String = "DaoCostoControl"
    Public Shared DaoUsuario As String = "DaoUsuario"
    ''' <summary>
    ''' DaoModeloRiesgo, DaoModeloRiesgoBcp and audDaoModeloRiesgo are three separate lookups with
    ''' the same stem.
    ''' </summary>
    Public Shared DaoModeloRiesgo As String = "DaoModeloRiesgo"
    ''' <summary>
    ''' DaoRastrosCambios and DaoRastrosCambiosEGR share a stem. Only the full string is matched, so
    ''' a lookup for one never returns the other.
    ''' </summary>
    Public Shared DaoRastrosCambios As String = "DaoRastrosCambios"
    Public Shared DaoRastrosCambiosEGR As String = "DaoRastrosCambiosEGR"
    Public Shared DaoProcesoEmpresa As String = "DaoProcesoEmpresa"
    ' Consolidado Riesgo Inherente
    Public Shared DaoConsolidadoRIGeneralProceso As String = "DaoConsolidadoRIGeneralProceso"
    ''' <summary>
    ''' The six inherent names form a grid of two middles, General and TipoProceso, by three
    ''' endings, Proceso, Categoria and Area, so 2 × 3 = 6 strings. The residual block below repeats
    ''' the grid with RR in place of RI.
    ''' </summary>
    Public Shared DaoConsolidadoRIGeneralCategoria As String = "DaoConsolidadoRIGeneralCategoria"
    Public Shared DaoConsolidadoRIGeneralArea As String = "DaoConsolidadoRIGeneralArea"
    Public Shared DaoConsolidadoRITipoProcesoProceso As String = "DaoConsolidadoRITipoProcesoProceso"
    Public Shared DaoConsolidadoRITipoProcesoCategoria As String = "DaoConsolidadoRITipoProcesoCategoria"
    Public Shared DaoConsolidadoRITipoProcesoArea As String = "DaoConsolidadoRITipoProcesoArea"
    ' Consolidado Riesgo Residual
    Public Shared DaoConsolidadoRRProceso As String = "DaoConsolidadoRRProceso"
    ''' <summary>
    ''' The first residual name, DaoConsolidadoRRProceso, leaves out the "General" that its inherent
    ''' counterpart carries. Lookups match the string exactly, so keep each value as the container
    ''' spells it.
    ''' </summary>
    Public Shared DaoConsolidadoRRGeneralCategoria As String = "DaoConsolidadoRRGeneralCategoria"
    Public Shared DaoConsolidadoRRGeneralArea As String = "DaoConsolidadoRRGeneralArea"
    Public Shared DaoConsolidadoRRTipoProcesoProceso As String = "DaoConsolidadoRRTipoProcesoProceso"
    Public Shared DaoConsolidadoRRTipoProcesoCategoria As String = "DaoConsolidadoRRTipoProcesoCategoria"
    ''' <summary>
    ''' For the other five residual names, swapping RI for RR in the matching inherent name gives
    ''' the value. For example, DaoConsolidadoRITipoProcesoArea becomes
    ''' DaoConsolidadoRRTipoProcesoArea.
    ''' </summary>
    Public Shared DaoConsolidadoRRTipoProcesoArea As String = "DaoConsolidadoRRTipoProcesoArea"

    Public Shared DaoEnvioAlertas As String = "DaoEnvioAlertas"
    Public Shared DaoProductosYServicios As String = "DaoProductosYServicios"
    ''' <summary>
    ''' Four names share the CategoriaRiesgo stem: DaoCategoriaRiesgo, DaoCategoriaRiesgoEstudio,
    ''' this one and audDaoCategoriaRiesgo. Each resolves independently.
    ''' </summary>
    Public Shared DaoCategoriaRiesgoRERO As String = "DaoCategoriaRiesgoRERO"
    Public Shared DaoSubcategoriaRiesgo As String = "DaoSubcategoriaRiesgo"
    Public Shared DaoDivisa As String = "DaoDivisa"
    Public Shared DaoTipoPerdida As String = "DaoTipoPerdida"
    ''' <summary>
    ''' Spelled "Puc" here but "PUC" in DaoEventoCuentaPUC, and "Rero" in DaoRecomendacionRero but
    ''' "RERO" elsewhere. Changing the case of a value changes the name that is looked up.
    ''' </summary>
    Public Shared DaoCuentaPuc As String = "DaoCuentaPuc"
    Public Shared DaoLineaOperativa As String = "DaoLineaOperativa"
    Public Shared DaoRecomendacionRero As String = "DaoRecomendacionRero"
    ''' <summary>
    ''' DaoEventoOperativo heads the Evento names that follow. DaoAmenazaEvento reverses the pattern
    ''' by putting Amenaza first, so a name built Evento-first, such as DaoEventoAmenaza, is not
    ''' among these fields.
    ''' </summary>
    Public Shared DaoEventoOperativo As String = "DaoEventoOperativo"
    Public Shared DaoAnalisisEventoOperativo As String = "DaoAnalisisEventoOperativo"
    Public Shared DaoEventoSubcategoria As String = "DaoEventoSubcategoria"
    Public Shared DaoAmenazaEvento As String = "DaoAmenazaEvento"
    Public Shared DaoEventoControl As String = "DaoEventoControl"
    Public Shared DaoEventoCuentaPUC As String = "DaoEventoCuentaPUC"
    Public Shared DaoEventoProductoServicio As String = "DaoEventoProductoServicio"
    Public Shared DaoEventoVulnerabilidad As String = "DaoEventoVulnerabilidad"
    Public Shared DaoEventoAgente As String = "DaoEventoAgente"
    Public Shared DaoEventoActivo As String = "DaoEventoActivo"
    ''' <summary>
    ''' The upper-case RERO suffix is part of the key. DaoAreaOrganizacional and this name are two
    ''' separate lookups.
    ''' </summary>
    Public Shared DaoAreaOrganizacionalRERO As String = "DaoAreaOrganizacionalRERO"
    Public Shared DaoEventoCargo As String = "DaoEventoCargo"

    Public Shared DaoTipoDeArea As String = "DaoTipoDeArea"
    Public Shared DaoActividadCritica As String = "DaoActividadCritica"

    ''' <summary>
    ''' The Bcp suffix is written in mixed case across this group. Per the casing rule above,
    ''' DaoModeloRiesgoBCP would be a different name from this one.
    ''' </summary>
    Public Shared DaoModeloRiesgoBcp As String = "DaoModeloRiesgoBcp"
    Public Shared DaoRequerimientoBcp As String = "DaoRequerimientoBcp"
    Public Shared DaoMonitoreoBcp As String = "DaoMonitoreoBcp"
    Public Shared DaoAreaMonitoreoBcp As String = "DaoAreaMonitoreoBcp"
    Public Shared DaoOficinaMonitoreoBcp As String = "DaoOficinaMonitoreoBcp"
    ''' <summary>
    ''' DaoGuiaCumplimientoRequerimiento, DaoGuiaCumplimientoControl and DaoGuiaCumplimientoNorma
    ''' share a stem but are resolved separately.
    ''' </summary>
    Public Shared DaoGuiaCumplimientoRequerimiento As String = "DaoGuiaCumplimientoRequerimiento"

    Public Shared DaoMotivoIncumplimientoBcp As String = "DaoMotivoIncumplimientoBcp"
    Public Shared DaoTipoAreaMonitoreo As String = "DaoTipoAreaMonitoreo"
    Public Shared DaoActividadMonitoreo As String = "DaoActividadMonitoreo"
    Public Shared DaoCategoriaMonitoreo As String = "DaoCategoriaMonitoreo"
    ''' <summary>
    ''' Four names come in a Bcp form and an Auditoria form: PlanMejoramiento, AccionMejoramiento,
    ''' Recordatorio and MotivoEstadoAccion. That makes 4 × 2 = 8 distinct keys, and changing one of
    ''' a pair leaves the other untouched.
    ''' </summary>
    Public Shared DaoPlanMejoramientoBcp As String = "DaoPlanMejoramientoBcp"
    Public Shared DaoAccionMejoramientoBcp As String = "DaoAccionMejoramientoBcp"
    Public Shared DaoRecordatorioBcp As String = "DaoRecordatorioBcp"
    Public Shared DaoMotivoEstadoAccionBcp As String = "DaoMotivoEstadoAccionBcp"

    ''' <summary>
    ''' DaoAuditoria and audDaoAuditoria are separate keys, as are this block's DaoPlanAuditoria and
    ''' the later audDaoPlanAnualAuditoria.
    ''' </summary>
    Public Shared DaoAuditoria As String = "DaoAuditoria"
    Public Shared DaoObjetivoAuditoria As String = "DaoObjetivoAuditoria"
    Public Shared DaoPlanAuditoria As String = "DaoPlanAuditoria"
    Public Shared DaoGuiaCumplimientoControl As String = "DaoGuiaCumplimientoControl"
    Public Shared DaoEstudioOficinaAuditoria As String = "DaoEstudioOficinaAuditoria"
    ''' <summary>
    ''' SGR is upper case, like RERO and unlike Bcp, and must stay that way for the lookup to match.
    ''' </summary>
    Public Shared DaoMotivoIncumplimientoSGR As String = "DaoMotivoIncumplimientoSGR"
    Public Shared DaoHallazgoCumplimientoControl As String = "DaoHallazgoCumplimientoControl"
    Public Shared DaoAccionTratamientoControlSGR As String = "DaoAccionTratamientoControlSGR"
    Public Shared DaoCapitulo As String = "DaoCapitulo"
    Public Shared DaoNorma As String = "DaoNorma"
    ''' <summary>
    ''' Oficina appears in several keys: DaoOficina, DaoEstudioOficina, DaoEstudioOficinaAuditoria,
    ''' this one, DaoCapituloOficinaAuditoria and DaoOficinaMonitoreoBcp. None of them falls back to
    ''' another.
    ''' </summary>
    Public Shared DaoOficinaAuditoria As String = "DaoOficinaAuditoria"
    Public Shared DaoCapituloOficinaAuditoria As String = "DaoCapituloOficinaAuditoria"
    Public Shared DaoGuiaCumplimientoNorma As String = "DaoGuiaCumplimientoNorma"
    Public Shared DaoAreaAuditoria As String = "DaoAreaAuditoria"
    Public Shared DaoHallazgoCumplimientoNorma As String = "DaoHallazgoCumplimientoNorma"
    Public Shared DaoPlanMejoramientoAuditoria As String = "DaoPlanMejoramientoAuditoria"
    Public Shared DaoAccionMejoramientoAuditoria As String = "DaoAccionMejoramientoAuditoria"
    Public Shared DaoRecordatorioAuditoria As String = "DaoRecordatorioAuditoria"
    Public Shared DaoMotivoEstadoAccionAuditoria As String = "DaoMotivoEstadoAccionAuditoria"
    ''' <summary>
    ''' The aud-prefixed names are separate keys from their unprefixed namesakes. audDaoEmpresa and
    ''' DaoEmpresa, audDaoUsuario and DaoUsuario, and audDaoModeloRiesgo and DaoModeloRiesgo are
    ''' different strings. Each returns whatever the container binds to that exact name.
    ''' </summary>
    Public Shared audDaoSeguimiento As String = "audDaoSeguimiento"
    Public Shared audDaoMacroproceso As String = "audDaoMacroproceso"
    Public Shared audDaoProcesoEmpresa As String = "audDaoProcesoEmpresa"
    Public Shared audDaoTipoMacroproceso As String = "audDaoTipoMacroproceso"
    ''' <summary>
    ''' Pairs with DaoEstudio in the unprefixed block, with the prefix as the only difference
    ''' between the strings.
    ''' </summary>
    Public Shared audDaoEstudio As String = "audDaoEstudio"
    Public Shared audDaoTipoAuditoria As String = "audDaoTipoAuditoria"
    Public Shared audDaoArchivoPermanente As String = "audDaoArchivoPermanente"
    Public Shared audDaoEtapa As String = "audDaoEtapa"
    Public Shared audDaoCriterioCobit As String = "audDaoCriterioCobit"
    Public Shared audDaoTecnicaPrueba As String = "audDaoTecnicaPrueba"

    ''' <summary>
    ''' The blank line only separates groups visually. Every field above and below is resolved the
    ''' same way through ObtenerServicio.
    ''' </summary>
    Public Shared audDaoAuditor As String = "audDaoAuditor"
    Public Shared audDaoEmpresa As String = "audDaoEmpresa"
    Public Shared audDaoTipoEmpresa As String = "audDaoTipoEmpresa"
    Public Shared audDaoSectorEconomico As String = "audDaoSectorEconomico"
    Public Shared audDaoFactorRiesgo As String = "audDaoFactorRiesgo"
    Public Shared audDaoRespuestaFactor As String = "audDaoRespuestaFactor"
    Public Shared audDaoModeloRiesgo As String = "audDaoModeloRiesgo"
    Public Shared audDaoPlanAnualAuditoria As String = "audDaoPlanAnualAuditoria"
    Public Shared audDaoCategoriaRiesgo As String = "audDaoCategoriaRiesgo"
    Public Shared audDaoModeloCategoria As String = "audDaoModeloCategoria"
    Public Shared audDaoUsuario As String = "audDaoUsuario"
    Public Shared audDaoFactorRiesgoCategoria As String = "audDaoFactorRiesgoCategoria"
    Public Shared audDaoFactorRiesgoEntidadAuditada As String = "audDaoFactorRiesgoEntidadAuditada"
    Public Shared audDaoHistoricoNivelSeguridad As String = "audDaoHistoricoNivelSeguridad"
    Public Shared audDaoHistoricoExpoARiesgosFactor As String = "audDaoHistoricoExpoARiesgosFactor"
    Public Shared audDaoAuditoria As String = "audDaoAuditoria"
    Public Shared audDaoProgramacionVisitasPorEntidad As String = "audDaoProgramacionVisitasPorEntidad"
    Public Shared audDaoProgramacionGeneral As String = "audDaoProgramacionGeneral"
    ''' <summary>
    ''' Carries Aud at both ends, whereas audDaoTrabajoAuditoria ends with the full word. Both are
    ''' looked up verbatim.
    ''' </summary>
    Public Shared audDaoTrabajoCandidatoAud As String = "audDaoTrabajoCandidatoAud"
    ''' <summary>
    ''' A new aud name follows the same form: a field whose value equals its name, with a lower-case
    ''' prefix. ObtenerServicio passes the string unchanged, so AudDao at the start would be another
    ''' name.
    ''' </summary>
    Public Shared audDaoTrabajoAuditoria As String = "audDaoTrabajoAuditoria"


    '########################################################################################
    '== FUNCIONES / PROCEDIMIENTOS
    '########################################################################################
    Public Shared Function ObtenerServicio(ByVal NombreServicio As String) As Object
        'Obtener Objeto
        Dim ctx As IApplicationContext = ContextRegistry.GetContext

        ' The context is fetched on every call and no reference is kept, so each lookup uses
        ' whichever context is registered at that moment. Any string is accepted, not only the
        ' fields above; an undefined name makes the container throw rather than return Nothing.
        ' The result is Object, so callers cast it to the interface they expect. A name bound to
        ' another type fails only at that cast, at run time. Whether repeated calls share one
        ' instance depends on how the container defines the object.
        Return ctx.GetObject(NombreServicio)
    End Function



End Class
