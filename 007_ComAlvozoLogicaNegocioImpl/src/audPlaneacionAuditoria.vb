' Exposes the audit-planning operations of IaudPlaneacionAuditoria by forwarding each call, with
' its arguments, to a manager object fetched through that manager's getInstance accessor, and
' returning that manager's result as is. The work is split across managers for the annual plan,
' candidate audit jobs, risk factors and their categories, factor answers, security-level and
' risk-exposure history, follow-ups, economic sectors and visit scheduling. The class keeps no
' fields and adds no checks, conversion or exception handling, so IDs, fiscal years and typed
' datasets reach the managers exactly as passed, and any exception they raise reaches the caller.
' Nothing here enforces an order between calls: the Calcular subs and the Consultar functions over
' related results are independent entry points.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl.audGestorPlaneacionAuditoria
''' <summary>
''' Has no fields and no constructor logic, so every instance behaves the same. Each member fetches
''' its manager again through getInstance on every call, so any sharing or caching lives in those
''' managers.
''' </summary>
Public Class audPlaneacionAuditoria
    Implements Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria

    'Inicio
    Public Function ConsultarTrabajosAuditoriaPoridTipoAuditoria(ByVal TipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarTrabajosAuditoriaPoridTipoAuditoria
        ' Job queries by audit type go to the annual-plan manager. The three arguments keep their
        ' declared order, and zero or negative IDs are not checked here.
        Return audGestorPlanAnualAuditoria.getInstance.ConsultarTrabajosAuditoriaPoridTipoAuditoria(TipoAuditoria, idEmpresa, AnnoFiscal)
    End Function
    'fin

    'Inicio
    Public Function EliminarEmpresaAuditoriaSeleccionada(ByVal idsector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idEmpresaseleccionada As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.EliminarEmpresaAuditoriaSeleccionada
        ' The manager's Integer is returned unchanged. The manager member is the plural
        ' EliminarEmpresasAuditoriaSeleccionados while this interface member is singular, so
        ' search for the plural name when tracing it.
        Return audGestorTrabajoCandidatoAud.getInstance.EliminarEmpresasAuditoriaSeleccionados(idsector, annoFiscal, idEmpresa, idEmpresaseleccionada)
    End Function
    'fin
    Public Function ConsultarEmpresasSeleccionadas(ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsEmpresaAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarEmpresasSeleccionadas
        ' Only the auditing company and the fiscal year narrow this query. The dataset comes
        ' straight from the annual-plan manager.
        Return audGestorPlanAnualAuditoria.getInstance.ConsultarEmpresasSeleccionadas(idEmpresaAuditora, annoFiscal)
    End Function
    'fin

    'Inicio
    Public Function ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(ByVal idEmpresa As Integer, ByVal idsector As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado
        ' Selects risk factors for one company and sector in one fiscal year, with arguments in
        ' the declared order idEmpresa, idsector, annoFiscal.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(idEmpresa, idsector, annoFiscal)
    End Function
    'fin
    Public Sub GuardarPonderacionFactor(ByVal dsFactorRiesgoTipoAuditoria As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarPonderacionFactor
        ' The whole typed dataset is passed on untouched. Which of its rows get written is left to
        ' the risk-factor manager.
        audGestorFactorRiesgo.getInstance.GuardarPonderacionFactor(dsFactorRiesgoTipoAuditoria)
    End Sub
    ''' <summary>
    ''' Sector counterpart of GuardarPonderacionFactor, served by the same manager. Here the
    ''' weightings arrive in a DsFactorRiesgoSector instead of a per-audit-type dataset.
    ''' </summary>
    Public Sub GuardarPonderacionFactorSector(ByVal dsFactorRiesgoSector As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarPonderacionFactorSector
        ' Being a Sub, it returns nothing, so a caller learns of a failed save only through an
        ' exception raised by the manager.
        audGestorFactorRiesgo.getInstance.GuardarPonderacionFactorSector(dsFactorRiesgoSector)
    End Sub
    'inicio
    Public Function ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(ByVal idProceso As Integer, ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna
        ' The first two arguments swap places here. This member takes idProceso then
        ' idTipoAuditoria, but the manager receives idTipoAuditoria then idProceso. For example,
        ' idProceso 7 and idTipoAuditoria 2 reach the manager as (2, 7, idempresa, annofiscal).
        ' Keep that swap in step with both signatures when editing. The manager member also lacks
        ' the trailing Interna.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoPorTipoAuditoriaCuestionario(idTipoAuditoria, idProceso, idempresa, annofiscal)
    End Function
    'fin
    Public Function CargarTrabajo(ByVal idTrabajoAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.CargarTrabajo
        ' Loads one audit job by its ID alone. No company or fiscal-year filter is applied at this
        ' layer.
        Return audGestorPlanAnualAuditoria.getInstance.CargarTrabajo(idTrabajoAuditoria)
    End Function
    'inicio
    Public Function ConsultarGastosExternas(ByVal idTrabajoAudCandidato As Integer) As Com.Alvozo.LogicaNegocio.DsOtrosGastos Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarGastosExternas
        ' Returns the other expenses of a candidate job as a DsOtrosGastos taken from the
        ' candidate-job manager.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarGastosExternas(idTrabajoAudCandidato)
    End Function
    'fin
    'inicio
    Public Function ConsultarResponsablesPorTrabajoCandidaoAudInternas(ByVal idTrabajoAudCandidato As Integer, ByVal idResponsable As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResponsablesPorTrabajoCandidaoAudInternas
        ' Internal variant of the responsables query. Besides the job and responsable IDs, it
        ' forwards fiscal year and then company to the same-named manager member.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarResponsablesPorTrabajoCandidaoAudInternas(idTrabajoAudCandidato, idResponsable, annofiscal, idEmpresa)
    End Function
    'fin
    'inicio
    Public Function ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso
        ' Reads process-level basic data for a candidate job, scoped by fiscal year and company in
        ' the same order the manager takes them.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(idTrabajoAudCandidato, annofiscal, idEmpresa)
    End Function
    'fin
    'inicio
    Public Function EliminarTrabajosAuditoriaSeleccionados(ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajoAuditoria As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.EliminarTrabajosAuditoriaSeleccionados
        ' The manager's Integer is returned as is. The arguments keep their declared order
        ' idTipoAuditoria, idempresa, annoFiscal, idTrabajoAuditoria.
        Return audGestorTrabajoCandidatoAud.getInstance.EliminarTrabajosAuditoriaSeleccionados(idTipoAuditoria, idempresa, annoFiscal, idTrabajoAuditoria)
    End Function
    'fin
    'inicio
    Public Function ConsultarResultadosPriorizacionSegunNivelSeguridadProceso(ByVal idProceso As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoNivelSeguridad Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResultadosPriorizacionSegunNivelSeguridadProceso
        ' The manager member name ends in Procesos (plural) while this one ends in Proceso.
        ' Arguments pass in the order idProceso, idTipoAuditoria, annofiscal, idempresaAuditora.
        Return audGestorHistoricoNivelSeguridad.getInstance.ConsultarResultadosPriorizacionSegunNivelSeguridadProcesos(idProceso, idTipoAuditoria, annofiscal, idempresaAuditora)
    End Function
    'fin
    'inicio
    Public Function ConsultarResultadosExpoARiesgosFactor(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As Com.Alvozo.LogicaNegocio.DsResultadosExpoRiesgos Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResultadosExpoARiesgosFactor
        ' These per-factor exposure results for one job come from the security-level history
        ' manager, not the exposure-history manager used by the Calcular subs further down.
        Return audGestorHistoricoNivelSeguridad.getInstance.ConsultarResultadosExpoARiesgosFactor(idTrabajoAuditoria, idTipoAuditoria, annofiscal, empresa)
    End Function
    'fin
    'inicio
    Public Function ConsultarResultadosExpoARiesgosCategoria(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As Com.Alvozo.LogicaNegocio.DsResultadosExpoRiesgos Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResultadosExpoARiesgosCategoria
        ' Takes the same inputs as the per-factor query above but calls the category member. Both
        ' return the DsResultadosExpoRiesgos type.
        Return audGestorHistoricoNivelSeguridad.getInstance.ConsultarResultadosExpoARiesgosCategoria(idTrabajoAuditoria, idTipoAuditoria, annofiscal, empresa)
    End Function
    'fin
    'Inicio
    Public Function ConsultartrabajosSeleccionados(ByVal annofiscal As Integer, ByVal idempresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultartrabajosSeleccionados
        ' Fiscal year comes first and company second here, the reverse of most queries in this
        ' class. The manager receives the same order.
        Return audGestorPlanAnualAuditoria.getInstance.ConsultartrabajosSeleccionados(annofiscal, idempresa)
    End Function
    'fin

    'inicio
    Public Function ConsultarFactoresRiesgoPorProcesoPesoUnidad(ByVal idTipoAuditoria As Integer, ByVal idProceso As Integer, ByVal idFactor As Integer, ByVal annoFiscal As Integer, ByVal empresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoriaProceso Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorProcesoPesoUnidad
        ' The five filters are forwarded in declared order. The DsFactorRiesgoCategoriaProceso
        ' returned is the same dataset type that
        ' GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas saves.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoPorProcesoPesoUnidad(idTipoAuditoria, idProceso, idFactor, annoFiscal, empresa)
    End Function
    ''' <summary>
    ''' Per-job sibling of the query above. It takes a job ID instead of process and factor IDs and
    ''' returns a DsFactorRiesgoProcesoAuditado.
    ''' </summary>
    public Function ConsultarFactoresRiesgoPorProcesoPeso(ByVal idTipoAuditoria As Integer, ByVal idTrabajo As Integer, ByVal annoFiscal As Integer , ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorProcesoPeso
        ' Arguments pass through in the declared order idTipoAuditoria, idTrabajo, annoFiscal,
        ' idEmpresa.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoPorProcesoPeso(idTipoAuditoria, idTrabajo,annoFiscal,idEmpresa)
    End Function
    'fin
    'inicio
    Public Function ConsultarFactoresRiesgoporTipoAuditoriaInterna(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoporTipoAuditoriaInterna
        ' Company precedes fiscal year both in this signature and in the manager call, and the job
        ' ID comes before the audit type.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoporTipoAuditoriaInterna(idTrabajoAuditoria, idTipoAuditoria, idempresa, annofiscal)
    End Function
    'fin
    'inicio
    Public Function ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoporTipoAuditoriaInternasinX
        ' Has the same signature and manager as the query above but calls the separate member
        ' ending in sinX. Any difference between the two results is decided in that manager.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(idTrabajoAuditoria, idTipoAuditoria, idempresa, annofiscal)
    End Function
    'fin
    'inicio
    Public Sub GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas(ByVal asignacionPesos As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoriaProceso, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas
        ' The category weights in the dataset are saved for the given fiscal year and company.
        ' They are not validated or totalled at this layer.
        audGestorFactorRiesgoCategoria.getInstance.GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas(asignacionPesos, annoFiscal, idEmpresa)
    End Sub
    'fin
    Public Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoriaProceso Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria
        ' Reads the weight stored for one category, factor and audit type through the same
        ' category manager that the save above uses.
        Return audGestorFactorRiesgoCategoria.getInstance.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(idModeloCategoria, idFactorRiesgo, idTipoAuditoria, annofiscal, empresa)
    End Function

    'inicio
    Public Sub GuardarRespuestaCuestionarioFactorInternas(ByVal dsGuiaRespuesta As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado, ByVal idTrabajoAuditoria As Integer, ByVal annofiscal As Integer, ByVal idempresa As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarRespuestaCuestionarioFactorInternas
        ' Stores questionnaire answers for an internal job. The dataset, job, fiscal year and
        ' company go through in declared order.
        audGestorFactorRiesgoEntidadAuditada.getInstance.GuardarRespuestaCuestionarioFactorInternas(dsGuiaRespuesta, idTrabajoAuditoria, annofiscal, idempresa)
    End Sub
    'fin
    'inicio
    Public Function ConsultarRespuestaFactorRiesgoAndProceso(ByVal idFactorRiesgo As Integer, ByVal idTrabajo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idtipoAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsRespuestaFactorInterna Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarRespuestaFactorRiesgoAndProceso
        ' The order changes on the way through: this member takes idEmpresa before annoFiscal, but
        ' the manager receives annoFiscal before idEmpresa. With idEmpresa E and annoFiscal A, the
        ' call becomes (idFactorRiesgo, idTrabajo, A, E, idtipoAuditoria). Keep this mapping
        ' aligned with the manager's parameters when either side changes.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarRespuestaFactorRiesgoAndProceso(idFactorRiesgo, idTrabajo, annoFiscal, idEmpresa, idtipoAuditoria)
    End Function
    'fin
    'inicio
    Public Function ConsultarRespuestaFactorRiesgoProceso(ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal idTrabajo As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsRespuestaFactorInterna Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarRespuestaFactorRiesgoProceso
        ' Close sibling of the query above, but its order is idFactorRiesgo, idTipoAuditoria,
        ' idEmpresa, idTrabajo, annoFiscal, and that order is passed through unchanged.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarRespuestaFactorRiesgoProceso(idFactorRiesgo, idTipoAuditoria, idEmpresa, idTrabajo, annoFiscal)
    End Function
    'fin
    'i nicio
    Public Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion
        ' Asks for factors that already have answers in the selection step, limited to one audit
        ' type, company and fiscal year.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(idTipoAuditoria, idEmpresa, annoFiscal)
    End Function
    'fin
    'i nicio
    Public Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa
        ' Asks the same question as the selection variant above, without the audit-type filter.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(idEmpresa, annoFiscal)
    End Function
    'fin
    'Inicio
    Public Function ConsultarFactoresRiesgoPorTipoAuditorias(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorTipoAuditorias
        ' This plural-named member calls the risk-factor manager's
        ' ConsultarFactoresRiesgoPorTipoAuditoria. That is a different method from the one reached
        ' by this class's own ConsultarFactoresRiesgoPorTipoAuditoria further down, which uses the
        ' audited-entity manager and another signature.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorTipoAuditoria(idTipoAuditoria, idEmpresa, annoFiscal)
    End Function
    'fin
    'inicio
    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno
        ' Returns a DsFactorRiesgoProcesoAuditado, unlike the neighbouring selection queries,
        ' which return DsFactorRiesgoTipoAuditoria.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(idTipoAuditoria, idEmpresa, AnnoFiscal)
    End Function
    'fin
    'Inicio
    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion
        ' Selection view of factors per audit type for one company and fiscal year, passed
        ' straight through from the risk-factor manager.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(idTipoAuditoria, idEmpresa, annoFiscal)
    End Function
    'fin
    'Inicio
    Public Sub EliminarFactorRiesgoTipoAuditoria(ByVal DsFactorRiesgoTipoAuditoria As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.EliminarFactorRiesgoTipoAuditoria
        ' Deleting factor and audit-type links goes to the annual-plan manager, while
        ' GuardarFactorRiesgoTipoAuditoria saves the same dataset type through the risk-factor
        ' manager. A change to either path has to account for both managers.
        audGestorPlanAnualAuditoria.getInstance.EliminarFactorRiesgoTipoAuditoria(DsFactorRiesgoTipoAuditoria)
    End Sub
    'Fin


    'Inicio
    Public Sub GuardarTrabajosAuditoriaSeleccionados(ByVal DsTrabajosAuditoria As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria, ByVal annofiscal As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarTrabajosAuditoriaSeleccionados
        ' Saves selected audit jobs for a fiscal year through the candidate-job manager. Unlike
        ' most writes here, no company ID is passed alongside.
        audGestorTrabajoCandidatoAud.getInstance.GuardarTrabajosAuditoriaSeleccionados(DsTrabajosAuditoria, annofiscal)
    End Sub
    'Fin

    'Inicio
    Public Sub GuardarSeguimientos(ByVal DsSeguimiento As Com.Alvozo.LogicaNegocio.DsSeguimiento, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarSeguimientos
        ' Stores follow-up records for a company and fiscal year. This is the only member that
        ' reaches the follow-up manager.
        audGestorSeguimiento.getInstance.GuardarSeguimientos(DsSeguimiento, idEmpresa, annoFiscal)
    End Sub
    'Fin

    'Inicio
    Public Sub GuardarFactorRiesgoTipoAuditoria(ByVal dsFactorRiesgotipoAuditoria As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarFactorRiesgoTipoAuditoria
        ' Save counterpart of EliminarFactorRiesgoTipoAuditoria. It takes the same dataset type
        ' but is served by the risk-factor manager.
        audGestorFactorRiesgo.getInstance.GuardarFactorRiesgoTipoAuditoria(dsFactorRiesgotipoAuditoria)
    End Sub
    'Fin

    'Inicio
    Public Function ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(ByVal TipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad
        ' Fiscal year precedes company in this call, whereas
        ' ConsultarTrabajosAuditoriaPoridTipoAuditoria takes company first. Each order is
        ' forwarded exactly as declared.
        Return audGestorPlanAnualAuditoria.getInstance.ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(TipoAuditoria, annoFiscal, idEmpresa)
    End Function
    'Fin

    'Inicio
    Public Function ObtenerTipoAuditoria() As Com.Alvozo.LogicaNegocio.DsTiposAuditoria.TipoAuditoriaDataTable Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ObtenerTipoAuditoria
        ' Returns the TipoAuditoria DataTable itself rather than its containing dataset. The
        ' manager member is invoked without parentheses, which Visual Basic allows for a
        ' parameterless call.
        Return audGestorPlanAnualAuditoria.getInstance.ObtenerTipoAuditoria
    End Function
    'Fin
    Public Function ConsultarTiposAuditoria(ByVal idTipoAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsTiposAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarTiposAuditoria
        ' Fetches the full DsTiposAuditoria for one audit-type ID, whereas ObtenerTipoAuditoria
        ' applies no filter.
        Return audGestorPlanAnualAuditoria.getInstance.ConsultarTiposAuditoria(idTipoAuditoria)
    End Function

    'Factores riesgo

    'Inicio
    Public Function ConsultarFactoresRiesgoPorEmpresa(ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorEmpresa
        ' Selects all risk factors for a company. No fiscal year takes part in this query.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorEmpresa(idEmpresa)

    End Function
    'Fin
    Public Function ConsultarFactoresRiesgoPorTipoAuditoriaClase(ByVal idTipoAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorTipoAuditoriaClase
        ' The manager member is spelled with a lowercase a in Tipoauditoria. Visual Basic names
        ' are case-insensitive, so it binds to that member normally.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorTipoauditoriaClase(idTipoAuditoria)

    End Function
    
    'inicio
    Public Function ConsultarFactoresRiesgoPorEmpresaInterna(ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorEmpresaInterna
        ' Selects internal-audit factors for a company, again without a fiscal-year filter.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactoresRiesgoPorEmpresaInterna(idEmpresa)

    End Function
    'fin
    'Inicio
    Public Function BuscarFactorRiesgoPorIdentificador(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.BuscarFactorRiesgoPorIdentificador
        ' Looks up one factor by ID within one company. ConsultarFactorRiesgoPorId below does the
        ' same lookup without the company.
        Return audGestorFactorRiesgo.getInstance.BuscarFactorRiesgoPorIdentificador(idFactorRiesgo, idEmpresa)
    End Function
    'Fin

    'Inicio
    Public Function BuscarFactorRiesgoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionFactor As String) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.BuscarFactorRiesgoPorDescripcion
        ' Searches within one company's factors by description. The description string is
        ' forwarded as given, with no trimming or null check at this layer.
        Return audGestorFactorRiesgo.getInstance.BuscarFactorRiesgoPorDescripcion(idEmpresa, descripcionFactor)
    End Function
    'Fin
    'Inicio
    Public Sub EliminarFactorRiesgo(ByVal idFactorRiesgo As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.EliminarFactorRiesgo
        ' Deletes by factor ID only. Whatever happens to related answers, weights or links is up
        ' to the manager.
        audGestorFactorRiesgo.getInstance.EliminarFactorRiesgo(idFactorRiesgo)

    End Sub
    'Fin
    'Inicio
    Public Function ConsultarFactorRiesgoPorId(ByVal idFactorRiesgo As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgo Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactorRiesgoPorId
        ' Lookup by ID only, returning a DsFactorRiesgo from the risk-factor manager.
        Return audGestorFactorRiesgo.getInstance.ConsultarFactorRiesgoPorId(idFactorRiesgo)
    End Function
    'Fin


    Public Sub GuardarFactorRiesgo(ByVal factorRiesgo As Com.Alvozo.LogicaNegocio.DsFactorRiesgo) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarFactorRiesgo
        ' The whole factor dataset is handed over. This layer draws no line between new and
        ' existing rows.
        audGestorFactorRiesgo.getInstance.GuardarFactorRiesgo(factorRiesgo)

    End Sub


    ' 1.1.2  Seleccionar factores de riesgo
    Public Function GuardarFactorRiesgoTipoAuditoriaClase(ByVal factorRiesgo As Com.Alvozo.LogicaNegocio.DsFactorRiesgo, ByVal idTipoAuditoria As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarFactorRiesgoTipoAuditoriaClase
        ' The temporary only holds the manager's Integer before returning it, so the value is not
        ' altered.
        Dim retorno As Integer
        ' Links the factor dataset to an audit type. The manager member's Tipoauditoria casing
        ' differs, but the name binds all the same.
        retorno = audGestorFactorRiesgo.getInstance.GuardarFactorRiesgoTipoauditoriaClase(factorRiesgo, idTipoAuditoria)
        ' The caller gets the same Integer the manager produced, whatever it stands for there.
        Return retorno
    End Function

    'inicio
    Public Function GuardarFactorRiesgoSectorClase(ByVal factorRiesgo As Com.Alvozo.LogicaNegocio.DsFactorRiesgo, ByVal idSector As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarFactorRiesgoSectorClase
        ' Sector counterpart of GuardarFactorRiesgoTipoAuditoriaClase, with the same
        ' store-then-return shape.
        Dim retorno As Integer
        ' GuardarFactorRiesgosectorClase differs from the interface member only in letter case,
        ' which Visual Basic ignores.
        retorno = audGestorFactorRiesgo.getInstance.GuardarFactorRiesgosectorClase(factorRiesgo, idSector)
        Return retorno
    End Function
    'fin
    ' 1.1.3  parametrizar respuestas 
    Public Function ConsultarRespuestasPorFactorRiesgo(ByVal idFactorRiesgo As Integer) As Com.Alvozo.LogicaNegocio.DsRespuestaFactor Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarRespuestasPorFactorRiesgo
        ' Reads the answer options configured for one factor from the answer manager.
        Return audGestorRespuestaFactor.getInstance.ConsultarRespuestasPorFactorRiesgo(idFactorRiesgo)
    End Function

    ''' <summary>
    ''' Shares the DsRespuestaFactor type with GuardarPesosRespuestaPorFactor below. This member
    ''' passes the answers and that one their weights, both to the same manager.
    ''' </summary>
    Public Sub GuardarRespuestaFactor(ByVal respuesta As Com.Alvozo.LogicaNegocio.DsRespuestaFactor) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarRespuestaFactor
        ' Returns nothing, so a failure surfaces only as an exception from the manager.
        audGestorRespuestaFactor.getInstance.GuardarRespuestaFactor(respuesta)
    End Sub

    'plan anual auditoria 
    Public Function ConsultarFechaInicioAuditoria(ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsPlanAnualAuditoria Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFechaInicioAuditoria
        ' Takes only a company ID and returns a DsPlanAnualAuditoria from the annual-plan manager.
        ' No fiscal year narrows it here.
        Return audGestorPlanAnualAuditoria.getInstance.ConsultarFechaInicioAuditoria(idEmpresa)

    End Function

    ''' <summary>
    ''' Nothing here requires GuardarRespuestaFactor to have run first. The dataset is simply
    ''' forwarded.
    ''' </summary>
    Public Sub GuardarPesosRespuestaPorFactor(ByVal dsRespuestaFactor As Com.Alvozo.LogicaNegocio.DsRespuestaFactor) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarPesosRespuestaPorFactor
        audGestorRespuestaFactor.getInstance.GuardarPesosRespuestaPorFactor(dsRespuestaFactor)
    End Sub

    'Inicio
    Public Function ConsultarSectoresEconomicosAuditadosPorEmpresa(ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsSectorEconomico Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarSectoresEconomicosAuditadosPorEmpresa
        ' These sector queries go through the audGestorSectorEconomico nested under
        ' audGestorConfiguracion. The three members from here to
        ' ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza are the only ones qualified that
        ' way.
        Return audGestorConfiguracion.audGestorSectorEconomico.getInstance.ConsultarSectoresEconomicosAuditadosPorEmpresa(idEmpresa)
    End Function
    'Fin
    'Inicio
    Public Function ConsultarEmpresasAuditadasPorEntidadAndSector(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsEmpresa Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarEmpresasAuditadasPorEntidadAndSector
        ' Lists audited companies for a sector, company and fiscal year, in the declared order.
        Return audGestorConfiguracion.audGestorSectorEconomico.getInstance.ConsultarEmpresasAuditadasPorEntidadAndSector(idSector, idEmpresa, annoFiscal)
    End Function
    'Fin
    'Inicio
    Public Function ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsEmpresa Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza
        ' Takes the same inputs as the query above but calls the manager member with the Prioriza
        ' suffix. How its result differs is decided there.
        Return audGestorConfiguracion.audGestorSectorEconomico.getInstance.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(idSector, idEmpresa, annoFiscal)
    End Function
    'Fin
    'Inicio
    Public Function ConsultarFactoresRiesgoPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorEntidadAuditada
        ' The audited company comes first and the company passed as idEmpresa comes last. Sector
        ' and fiscal year sit between them in both signatures.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoPorEntidadAuditada(idEmpresaAuditada, idSector, annoFiscal, idEmpresa)
    End Function
    'Fin
    'inicio
    Public Function ConsultarFactoresRiesgoPorTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal idTrabajoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarFactoresRiesgoPorTipoAuditoria
        ' Shares its name with the risk-factor-manager call inside
        ' ConsultarFactoresRiesgoPorTipoAuditorias. This one goes to the audited-entity manager,
        ' takes a job ID and returns a DsFactorRiesgoProcesoAuditado.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarFactoresRiesgoPorTipoAuditoria(idTipoAuditoria, idTrabajoAuditoria, idempresa, annofiscal)
    End Function
    'fin
    'inicio
    Public Function ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Com.Alvozo.LogicaNegocio.DsRespuestaFactor Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora
        ' Returns a DsRespuestaFactor, unlike the answer queries above, which return
        ' DsRespuestaFactorInterna.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)
    End Function
    'fin
    'Inicio
    Public Sub GuardarRespuestaCuestionarioFactor(ByVal dsGuiaRespuesta As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada, ByVal annofiscal As Integer, ByVal idEmpresaAuditora As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarRespuestaCuestionarioFactor
        ' Counterpart of GuardarRespuestaCuestionarioFactorInternas that takes a
        ' DsFactorRiesgoEntidadAuditada and no job ID. Fiscal year comes before the auditing
        ' company.
        audGestorFactorRiesgoEntidadAuditada.getInstance.GuardarRespuestaCuestionarioFactor(dsGuiaRespuesta, annofiscal, idEmpresaAuditora)
    End Sub
    'Fin
    'Inicio
    Public Function ConsultarResultadosPriorizacionSegunNivelSeguridad(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoNivelSeguridad Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResultadosPriorizacionSegunNivelSeguridad
        ' Sector, company and fiscal year, in that order, select the stored security-level
        ' prioritisation.
        Return audGestorHistoricoNivelSeguridad.getInstance.ConsultarResultadosPriorizacionSegunNivelSeguridad(idSector, idEmpresa, annoFiscal)
    End Function
    'Fin
    Public Function ConsultarResultadosCuestionarioFactoresPorNivSeg(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResultadosCuestionarioFactoresPorNivSeg
        ' Company precedes sector here, the reverse of the prioritisation query above. That order
        ' is forwarded unchanged.
        Return audGestorFactorRiesgoEntidadAuditada.getInstance.ConsultarResultadosCuestionarioFactoresPorNivSeg(idEmpresa, idSector, annoFiscal, idEmpresaAuditora)
    End Function
    'inicio
    Public Function ReporteResultadosPriorizacionNivelSeguridadRequerido(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoNivelSeguridad Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ReporteResultadosPriorizacionNivelSeguridadRequerido
        ' Report form of the security-level prioritisation. It takes company before sector, unlike
        ' ConsultarResultadosPriorizacionSegunNivelSeguridad.
        Return audGestorHistoricoNivelSeguridad.getInstance.ReporteResultadosPriorizacionNivelSeguridadRequerido(idEmpresa, idSector, annoFiscal)
    End Function
    'fin
    'Inicio
    Public Sub CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal moduloPlaneacion As Integer, ByVal idempresaAuditora As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor
        ' Being a Sub, it hands back no figures. moduloPlaneacion is forwarded as an Integer
        ' without being interpreted at this layer.
        audGestorHistoricoExpoARiesgos.getInstance.CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor(idSector, idEmpresa, annoFiscal, moduloPlaneacion, idempresaAuditora)
    End Sub
    'Fin
    'Inicio
    Public Sub CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaauditora As Integer) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas
        ' Uses the same manager as the per-factor calculation but takes no moduloPlaneacion.
        ' Nothing here makes one calculation run before the other.
        audGestorHistoricoExpoARiesgos.getInstance.CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas(idSector, idEmpresa, annoFiscal, idEmpresaauditora)
    End Sub
    'Fin 
    'Inicio
    Public Function ConsultarResultadosPriorizacionSegunExpoARiesgos(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoExpoARiesgos Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResultadosPriorizacionSegunExpoARiesgos
        ' Read side of the exposure prioritisation. It takes only sector, company and fiscal year,
        ' with no auditing-company ID, unlike the two calculations above.
        Return audGestorHistoricoExpoARiesgos.getInstance.ConsultarResultadosPriorizacionSegunExpoARiesgos(idSector, idEmpresa, annoFiscal)
    End Function
    'Fin
    'Inicio
    Public Function ConsultarEstimacionImpactoFactorEnCategoria(ByVal idFactorRiesgo As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idSector As Integer, ByVal moduloPlaneacion As Integer, ByVal idEmpresaAuditora As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoExpoARiesgosFactor Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarEstimacionImpactoFactorEnCategoria
        ' Passes seven arguments in declared order, including moduloPlaneacion and
        ' idEmpresaAuditora, which the per-factor calculation also takes.
        Return audGestorHistoricoExpoARiesgos.getInstance.ConsultarEstimacionImpactoFactorEnCategoria(idFactorRiesgo, idCategoriaRiesgo, idEmpresa, annoFiscal, idSector, moduloPlaneacion, idEmpresaAuditora)
    End Function
    'Fin
    'Inicio
    Public Function ObtenerPonderacionFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Decimal Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ObtenerPonderacionFactorPorExpoARiesgo
        ' The Decimal comes straight from the manager, with no rounding or scaling here.
        Return audGestorHistoricoExpoARiesgos.getInstance.ObtenerPonderacionFactorPorExpoARiesgo(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)
    End Function
    'Fin
    'Inicio
    Public Function ObtenerRankingFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ObtenerRankingFactorPorExpoARiesgo
        ' Returns an Integer ranking and uses the same four filters as the weighting and impact
        ' queries beside it.
        Return audGestorHistoricoExpoARiesgos.getInstance.ObtenerRankingFactorPorExpoARiesgo(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)
    End Function
    'Fin
    'Inicio
    Public Function ObtenerImpactoFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Decimal Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ObtenerImpactoFactorPorExpoARiesgo
        ' The Decimal impact value is forwarded without rounding.
        Return audGestorHistoricoExpoARiesgos.getInstance.ObtenerImpactoFactorPorExpoARiesgo(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)
    End Function
    'Fin
    'Inicio
    Public Function ConsultarProgramacionVisitasPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal annofiscal As Integer, Optional ByVal idEmpresaAuditora As String = "") As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarProgramacionVisitasPorEntidadAuditada
        ' The optional auditing-company ID is a String, unlike the Integer IDs elsewhere, and is
        ' forwarded exactly as received, including its default when omitted. This manager's name
        ' also lacks the aud prefix.
        Return GestorProgramacionVisitasPorEntidad.getInstance.ConsultarProgramacionVisitasPorEntidadAuditada(idEmpresaAuditada, annofiscal, idEmpresaAuditora)
    End Function
    ''' <summary>
    ''' Process-level schedule from the same visit manager. Here the company ID is a required
    ''' Integer.
    ''' </summary>
    Public Function ConsultarProgramacionVisitasPorProceso(ByVal idEmpresaAuditada As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarProgramacionVisitasPorProceso
        Return GestorProgramacionVisitasPorEntidad.getInstance.ConsultarProgramacionVisitasPorProceso(idEmpresaAuditada, annoFiscal, idEmpresa)
    End Function
    'Fin
    'inicio
    Public Function ConsultarProgramacionGeneral(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsProgramacionGeneral Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarProgramacionGeneral
        ' Reads the general schedule for a sector, company and fiscal year from the
        ' general-programming manager.
        Return audGestorProgramacionGeneral.getInstance.ConsultarProgramacionGeneral(idSector, idEmpresa, annoFiscal)
    End Function
    'Fin
    'inicio
    Public Function ConsultarDatosBasicosTrabajoCandidatoAuditoria(ByVal idTrabajoAudCandidato As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarDatosBasicosTrabajoCandidatoAuditoria
        ' Reads basic data by candidate-job ID alone.
        ' ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso needs fiscal year and company as
        ' well.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajoAudCandidato)
    End Function
    'Fin
    'inicio
    Public Function ConsultarObjetivosPorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarObjetivosPorTrabajoCandidaoAud
        ' Returns the objectives of one candidate job in a DsTrabajoAudCandidato, like the other
        ' candidate-job reads.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarObjetivosPorTrabajoCandidaoAud(idTrabajoAudCandidato)
    End Function
    'Fin
    'inicio
    Public Function ConsultarAlcancePorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarAlcancePorTrabajoCandidaoAud
        ' Reads the scope of one candidate job from the same candidate-job manager.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarAlcancePorTrabajoCandidaoAud(idTrabajoAudCandidato)
    End Function
    'inicio
    Public Function ConsultarResponsablesPorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer, ByVal idResponsable As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarResponsablesPorTrabajoCandidaoAud
        ' Two-argument form. The internal variant above adds fiscal year and company.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarResponsablesPorTrabajoCandidaoAud(idTrabajoAudCandidato, idResponsable)
    End Function
    'fin
    Public Function GuardarTrabajoCandidatoAud(ByVal trabajo As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato, ByVal idempresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarTrabajoCandidatoAud
        ' Takes the auditing company before the fiscal year, whereas
        ' GuardarDatosbasicosTrabajoCandidatoAud takes the fiscal year first. Each order is
        ' forwarded as declared.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarTrabajoCandidatoAud(trabajo, idempresaAuditora, annoFiscal)
    End Function
    'inicio
    Public Function GuardarTrabajoCandidatoAudProceso(ByVal trabajo As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarTrabajoCandidatoAudProceso
        ' Process variant that passes only the dataset, with no company or fiscal year.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarTrabajoCandidatoAudProceso(trabajo)
    End Function
    'fin

    'Inicio
    Public Function GuardarDatosbasicosTrabajoCandidatoAud(ByVal trabajo As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarDatosbasicosTrabajoCandidatoAud
        ' Fiscal year then auditing company, the reverse of GuardarTrabajoCandidatoAud. The
        ' Integer result is returned unchanged.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarDatosbasicosTrabajoCandidatoAud(trabajo, annofiscal, idempresaAuditora)
    End Function
    'fin
    'inicio
    Public Function GuardarDatosbasicosTrabajoCandidatoAudInternas(ByVal trabajo As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarDatosbasicosTrabajoCandidatoAudInternas
        ' Internal version with the same parameters and order as the save above, routed to its own
        ' manager member.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarDatosbasicosTrabajoCandidatoAudInternas(trabajo, annofiscal, idempresaAuditora)
    End Function
    'fin
    'Inicio
    Public Function ConsultarTiemposEstimadosAuditoriaProgramadaexternas(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarTiemposEstimadosAuditoriaProgramadaexternas
        ' The manager member is written ConsultarTiemposEstimadosAuditoriaProgramadaExternas, with
        ' a capital E. Names are case-insensitive, so it binds normally.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarTiemposEstimadosAuditoriaProgramadaExternas(idTrabajoAudCandidato, annofiscal, idEmpresa)
    End Function
    'Fin
    Public Function ConsultarTiemposEstimadosAuditoriaProgramada(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.ConsultarTiemposEstimadosAuditoriaProgramada
        ' Takes the same inputs as the Externas query above but calls the member without that
        ' suffix.
        Return audGestorTrabajoCandidatoAud.getInstance.ConsultarTiemposEstimadosAuditoriaProgramada(idTrabajoAudCandidato, annofiscal, idEmpresa)
    End Function
    'Fin

    'inicio
    Public Function GuardarAuditorPorTrabajoCandAuditoria(ByVal auditor As Com.Alvozo.LogicaNegocio.DsResponsablesTrabajo) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarAuditorPorTrabajoCandAuditoria
        ' Saves auditor assignments from the dataset alone, with no fiscal year or company.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarAuditorPorTrabajoCandAuditoria(auditor)
    End Function
    'fin
    'inicio
    Public Function GuardarAuditorPorTrabajoCandAuditoriaInternas(ByVal auditor As Com.Alvozo.LogicaNegocio.DsResponsablesTrabajo, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarAuditorPorTrabajoCandAuditoriaInternas
        ' Internal version that also passes fiscal year and company, in that order.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarAuditorPorTrabajoCandAuditoriaInternas(auditor, annofiscal, idEmpresa)
    End Function
    'inicio
    Public Function GuardarOtrosGastosPorTrabajoCandAuditoria(ByVal otros As Com.Alvozo.LogicaNegocio.DsOtrosGastos) As Integer Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarOtrosGastosPorTrabajoCandAuditoria
        ' Shares the DsOtrosGastos type that ConsultarGastosExternas returns. The Integer result
        ' is passed back unchanged.
        Return audGestorTrabajoCandidatoAud.getInstance.GuardarOtrosGastosPorTrabajoCandAuditoria(otros)
    End Function
    'fin
    'fin
    'inicio
    Public Function GuardarTrabajoAuditoria(ByVal TrabajoAuditoria As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria) Implements LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria.GuardarTrabajoAuditoria
        ' The function is declared without an As clause, so its return type is Object. Callers
        ' need a cast to use the manager's result as a typed value.
        Return audGestorPlanAnualAuditoria.getInstance.GuardarTrabajoAuditoria(TrabajoAuditoria)
    End Function
    'fin
End Class
