' Sets out the seventh-stage monitoring contract. CargarMonitoreoActual reads the current round,
' and AbrirNuevoMonitoreo opens a new one from it and returns an Integer. The other members take
' study, monitoring, office, area, scenario or category ids. Threats are read per grouping and per
' SAPE traffic-light cell, self-assurance guides are answered per office and threat, and
' non-compliance reasons are stored against guides and monitorings. Improvement plans, impacted
' aspects and history are read and saved, and many Sub members take only an id and change stored
' state without returning anything.
Imports Com.Alvozo.Modelo
Imports Com.Alvozo.Modelo.DsIncumplimiento

Namespace SistemaGestionRiesgos

    Public Interface ISistemaGestionRiesgosEtapaSiete

#Region "FLUJO A"

        Function CargarMonitoreoActual(ByVal idEstudio As Integer) As DsMonitoreo
        ''' <summary>
        ''' Takes the DsMonitoreo loaded by CargarMonitoreoActual and returns an Integer.
        ''' </summary>
        Function AbrirNuevoMonitoreo(ByVal monitoreoActual As DsMonitoreo) As Integer
        Sub GuardarEstudioOficina(ByVal estudioAreaOficina As DsEstudioOficina)
#End Region

#Region "FLUJO B - 1 Monitoreo por categoria"

        ''' <summary>
        ''' Each SAPE grouping query takes one row id of its grouping and returns DsEstudioAmenaza.
        ''' </summary>
        Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza

#End Region

#Region "FLUJO B - 2 Monitoreo por area organizacional"

        Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorArea(ByVal idEstudioArea As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Needs both the study id and the current monitoring id. The office-level members below
        ''' then take an idEstudioOficina.
        ''' </summary>
        Function ConsultarOficinasPertenecientesAlMonitoreoActual(ByVal idEstudio As Integer, ByVal idMonitoreoActual As Integer) As DsEstudioOficina
        Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorOficina(ByVal idEstudioOficina As Integer) As DsEstudioAmenaza

#End Region

#Region "FLUJO B-3 Monitoreo por escenario"

        Function ConsultarSAPEMonitoreoDeAmenazasAgrupadoPorEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioAmenaza

#End Region

#Region "SAPEMonitoreo: Requerimientos únicos"

        ''' <summary>
        ''' The inherent-risk and protection integers select a cell of the SAPE grid, whereas the
        ''' stage-two cells use probability and impact.
        ''' </summary>
        Function ConsultarAmenazasPorCategoriaParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' Takes the same three Integer arguments in the same order as the category version.
        ''' </summary>
        Function ConsultarAmenazasPorOficinaParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasPorAreaParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioArea As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasPorEscenarioParaCeldaSemaforoSAPEMonitoreo(ByVal idEstudioEscenario As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' All four averages have one shape: a single grouping row id in, DsEstudioAmenaza out.
        ''' </summary>
        Function ConsultarPromedioMonitoreoPEPorArea(ByVal idEstudioArea As Integer) As DsEstudioAmenaza
        Function ConsultarPromedioMonitoreoPEPorEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioAmenaza
        Function ConsultarPromedioMonitoreoPEPorCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza
        Function ConsultarPromedioMonitoreoPEPorOficina(ByVal idEstudioOficina As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Keyed by monitoring id rather than study id.
        ''' </summary>
        Function ConsultarAreasOficinasParaMonitoreo(ByVal idMonitoreo As Integer) As DsEstudioOficina

#End Region


#Region "MODULO B: Definición de Impactos"


#End Region

#Region "MODULO A: Valoración Proteccion Existente"

#Region "A-1 Menu: Generar Guías de Auto-aseguramiento de los controles"

        ''' <summary>
        ''' Guides are read per study office: the threats first, then the controls for one office
        ''' and threat pair.
        ''' </summary>
        Function ConsultarAmenazasDeGuiaPorIdEstudioOficina(ByVal idEstudioOficina As Integer) As DsEstudioAmenazaOficina
        Function ConsultarNombresAreaYOficina(ByVal idEstudioOficina As Integer) As DsEstudioOficina
        Function ConsultarControlesDeGuiaPorIdEstudioOficinaAndIdEstudioAmenaza(ByVal idEstudioOficina As Integer, ByVal idEstudioAmenaza As Integer) As DsGuiaAutoaseguramientoControl
        ''' <summary>
        ''' Saves the same DsGuiaAutoaseguramientoControl type that
        ''' ConsultarControlesDeGuiaPorIdEstudioOficinaAndIdEstudioAmenaza returns.
        ''' </summary>
        Sub GuardarEvaluacionMonitoreoCumplimientoPorAmenaza(ByVal dsGuiaAutoaseguramiento As DsGuiaAutoaseguramientoControl)

#End Region

#Region "A-3"

        ''' <summary>
        ''' Of these, only the Consultar member takes actualizarEstado. The Actualizar members here
        ''' are Functions that return data sets, unlike the Sub Actualizar members elsewhere.
        ''' </summary>
        Function ConsultarPerfilRiesgoMonitoreoPorCategoria(ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsRiesgoAmenazaEstudio
        Function ActualizarPerfilRiesgoMonitoreoPorCategoria(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio
        Function ActualizarPerfilRiesgoMonitoreoPorEscenario(ByVal idEstudio As Integer) As DsEstudioEscenario
        Function ActualizarDatosMonitoreoActualPorArea(ByVal idEstudio As Integer) As DsEstudioArea

        Function ConsultarDatosMonitoreoDeAmenazaPorCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' Keyed by study only. Any threshold it uses is not a parameter.
        ''' </summary>
        Function ConsultarAmenazasDeMonitoreoConPEMayorDeUno(ByVal idEstudio As Integer) As DsEstudioAmenaza

#End Region

#Region "Guardar Plan de Mejoramiento de Monitoreo"

        ''' <summary>
        ''' The plan is saved as a whole DsPlanMejoramientoAmenaza. The threats to update are read
        ''' by study and idPlanMejoramientoGeneral.
        ''' </summary>
        Sub GuardarPlanMejoramientoMonitoreoAmenaza(ByVal planMejoramientoAmenaza As DsPlanMejoramientoAmenaza)

        Function ConsultarAmenazasParaActualizarPlanMejoramientoAmenazaMonitoreo(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer) As DsEstudioAmenaza
#End Region

#Region "Consultar las amenazas que requieren mitigación de Riesgo"

        ''' <summary>
        ''' Keyed by plan id rather than study id, plus the actualizarEstado flag.
        ''' </summary>
        Function ConsultarAmenazasQueRequierenMitigacionDelRiesgo(ByVal idPlanMejoramientoGeneral As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
    

#End Region

        Function ConsultarValorProteccionAmenazaEnMonitoreo(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza

#End Region

#Region "Documentando debilidades de guía"

        Function ConsultarFilaGuiaPoridGuia(ByVal idGuia As Integer) As DsGuiaAutoaseguramientoControl
        ''' <summary>
        ''' idMonitoreo has no ByVal keyword, and Visual Basic passes it by value anyway.
        ''' </summary>
        Function ConsultarMotivosPorIdGuiaAndIdMonitoreo(ByVal idGuia As Integer, idMonitoreo As Integer) As DsMotivoIncumplimiento
        ''' <summary>
        ''' Deleting a reason takes its own id. EliminarRelacionConMotivoIncumplimiento instead
        ''' removes a link by guide and monitoring.
        ''' </summary>
        Sub EliminarMotivoIncumplimiento(ByVal idMotivoIncumplimiento As Integer)
        Sub GuardarRelacionOficinaMotivoIncumplimiento(ByVal dsMotivo As DsMotivoIncumplimiento)
        ''' <summary>
        ''' Takes three scalars instead of a Ds object: guide, company answer id and a free-text
        ''' comment.
        ''' </summary>
        Sub GuardarRespuestaDePreguntaGuia(ByVal idGuia As Integer, ByVal idRespuestaEmpresa As Integer, ByVal comentario As String)

        Function CargarMotivoIncumplimiento(ByVal idMotivoIncumplimiento As Integer) As DsMotivoIncumplimiento
        ''' <summary>
        ''' Saves the same DsMotivoIncumplimiento type that CargarMotivoIncumplimiento and the
        ''' reason queries return.
        ''' </summary>
        Sub GuardarMotivoIncumplimiento(ByVal motivo As DsMotivoIncumplimiento)
        Sub EliminarRelacionConMotivoIncumplimiento(ByVal idGuiaAutoaseguramientoControl As Integer, idMonitoreoActual As Integer)

#End Region


#Region "Definir impacto del riesgo"


#End Region

#Region "Definiendo planes de mejoramiento"

#Region "Definir debilidades de amenaza"

        Function ConsultarIncumplimientosPorAmenazaAndMonitoreo(ByVal idEstudioAmenaza As Integer, ByVal idMonitoreoActual As Integer) As DsMotivoIncumplimiento

#End Region

#Region "Consultar motivos de incumplimiento por Monitoreo"

        Function ConsultarMotivosIncumplimientoPorIDMonitoreo(ByVal idMonitoreo As Integer) As DsMotivoIncumplimiento
        ''' <summary>
        ''' Returns an Integer count rather than a data set.
        ''' </summary>
        Function ConsultarNumeroVecesPresecenciaMotivoIncEnOficina(ByVal idEstudioOficina As Integer, ByVal idMotivoIncumplimiento As Integer) As Integer

#End Region

#End Region

        ''' <summary>
        ''' Also returns an Integer. Its arguments run study, range, level.
        ''' </summary>
        Function ConsultarNumeroAmenazasPorRangoYNivel(ByVal idEstudio As Integer, ByVal idRango As Integer, ByVal idNivel As Integer) As Integer


#Region "FLUJO 7"


#End Region

#Region "Monitoreos"

        ''' <summary>
        ''' tipoMonitoreo is a plain Integer whose accepted values are not fixed here. The office
        ''' variant takes idOficina, not idEstudioOficina.
        ''' </summary>
        Function ConsultarHistoricoPorIdEstudioArea(ByVal idEstudioArea As Integer, ByVal tipoMonitoreo As Integer) As DsHistoricoMonitoreo
        Function ConsultarHistoricoPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer, ByVal tipoMonitoreo As Integer) As DsHistoricoMonitoreo
        Function ConsultarHistoricoPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal tipoMonitoreo As Integer) As DsHistoricoMonitoreo
        Function ConsultarHistoricoPorIdOficina(ByVal idOficina As Integer, ByVal tipoMonitoreo As Integer) As DsHistoricoMonitoreo
#End Region

        Function ConsultarAmenazasQueRequierenPlanMejoramientoPlanearSeguimiento(ByVal idPlanMejoramientoGeneral As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
        ''' <summary>
        ''' Takes the plan id before the study id. Both are Integer.
        ''' </summary>
        Function ConsultarAmenazasQueRequierenDefinicionImpacto(ByVal idPlanMejoramientoGeneral As Integer, ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza


#Region "Modificación impacto Flujo 3, 1"


#End Region

#Region "Aspectos Impactados"

        ''' <summary>
        ''' Needs the threat-study, company and monitoring ids. GuardarAspectosImpactadosPorAmenaza
        ''' saves the same DsFactorImpactadoEstudioAmenaza type back.
        ''' </summary>
        Function ConsultarAspectosImpactadosPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idMonitoreo As Integer) As DsFactorImpactadoEstudioAmenaza
        Sub GuardarAspectosImpactadosPorAmenaza(ByVal dsAspectoAmenaza As DsFactorImpactadoEstudioAmenaza)

#End Region

#Region "Plan de Mejoramiento General"
        Function ConsultarAmenazasSinControles(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza

#End Region

#Region "Manejo de estados (Definir impacto y Planear Mejoramiento y Realizar Seguimiento)"
        ''' <summary>
        ''' These state updates take only idEstudio, except
        ''' ActualizarEstadoDefiinicionDebilidadesDeAmenaza, which takes a plan id.
        ''' </summary>
        Sub ActualizarEstadoParaPEYRRPorArea(ByVal idEstudio As Integer)
        Sub ActualizarEstadoParaPEYRRPorOficina(ByVal idEstudio As Integer)
        Sub ActualizarEstadoParaPEYRRPorCategoria(ByVal idEstudio As Integer)
        Sub ActualizarEstadoParaPEYRRPorEscenario(ByVal idEstudio As Integer)
        Sub ActualizarEstadoDefiinicionDebilidadesDeAmenaza(ByVal idPlanMejoramientoGeneral As Integer)

#End Region

#Region "Areas organizacionales del monitoreo actual"
        ''' <summary>
        ''' All three read by study and are limited to the areas of the current monitoring.
        ''' </summary>
        Function ConsultarAreasDeMonitoreoActualPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioArea
        Function ConsultarEscenariosAsociadosAAreasDeMonitoreoActualPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioEscenario
        Function ConsultarCategoriasAsociadasAAreasDeMonitoreoActualPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria
#End Region
        Sub ActualizarSeleccionImprimirDeEstudioOficina(ByVal estudioOficina As DsEstudioOficina)

#Region "Generar reporte de guías de auto-aseguramiento"
        ''' <summary>
        ''' Has no As clause, so its return type is Object and callers must convert the result
        ''' themselves.
        ''' </summary>
        Function GenerarReporteGuias(ByVal idEstudio As Integer)
#End Region

#Region "Actualizar estado de Monitoreo por IdMonitoreo"
        ''' <summary>
        ''' estadoMonitoreo is a plain Integer whose accepted values this declaration does not fix.
        ''' </summary>
        Sub ActualizarEstadoMonitoreoPorIdMonitoreo(ByVal idMonitoreo As Integer, ByVal estadoMonitoreo As Integer)
#End Region

#Region "Manejos de estados Etapa 7"

        ''' <summary>
        ''' Keyed by monitoring id, while the other state handlers in this group take idEstudio.
        ''' </summary>
        Sub ManejarEstadoGenerarGuiaAutoaseguramiento(ByVal idMonitoreo As Integer)
        ''' <summary>
        ''' estado has no ByVal keyword and is still passed by value.
        ''' </summary>
        Sub ManejarEstadoResponderGuiasAutoaseguramiento(ByVal idEstudio As Integer, estado As Integer)
        Sub ManejarEstadoImprimirGuiaDiligenciada(ByVal idEstudio As Integer)
        Sub ManejarEstadoAnalisisIncumplimientos(ByVal idEstudio As Integer)
        Sub ManejarEstadoVerHistoricoMonitoreos(ByVal idEstudio As Integer)
        ''' <summary>
        ''' Both guide generators return DsGuiaAutoaseguramientoControl: one for unanswered guides,
        ''' one for filled-in guides.
        ''' </summary>
        Function GenerarGuiasAutoaseguramientoSinResponder(ByVal idEstudio As Integer) As DsGuiaAutoaseguramientoControl
        Function GenerarGuiasAutoaseguramientoDiligenciada(ByVal idEstudio As Integer) As DsGuiaAutoaseguramientoControl
#End Region

#Region "Definición de impacto Generar reporte específico general (parámetrizable por oficina) y reporte individual"
        ''' <summary>
        ''' Maps office, study and monitoring ids to a single Integer. All three arguments are
        ''' Integer, so their order is not checked.
        ''' </summary>
        Function ConsultarEstudioOficinaPorIdOficinaAndIdEstudioAndIdMonitoreo(ByVal idOficina As Integer, ByVal idEstudio As Integer, ByVal idMonitoreo As Integer) As Integer
        ''' <summary>
        ''' The area average and the per-office averages under the area both return
        ''' DsEstudioOficina.
        ''' </summary>
        Function ConsultarPromedioPEPorAreaSegunMonitoreoActual(ByVal idEstudioArea As Integer) As DsEstudioOficina
        Function ConsultarPromedioPEPorOficinasDeAreaSegunMonitoreoActual(ByVal idEstudioArea As Integer) As DsEstudioOficina
#End Region

#Region "Actualizar manual de riesgos"
        Sub ActualizarEstadoManualRiesgo(ByVal idEstudio As Integer)
#End Region

#Region "Liberar registros restriccion al cambiar P(A) luego de terminar monitoreo"
        Sub EliminarValoresPEParaNuevoMonitoreo(ByVal idEstudio As Integer)
#End Region

#Region "Generacion reposes automáticos"

        ''' <summary>
        ''' Both parameters lack an As clause, so they are Object. Any value compiles and conversion
        ''' happens at run time.
        ''' </summary>
        Function ConsultarExistenciaPlanMejoramientoGeneralParaMonitoreo(ByVal idEstudio, ByVal tipoPlan) As DsPlanMejoramientoGeneral

#End Region

    End Interface
End Namespace
