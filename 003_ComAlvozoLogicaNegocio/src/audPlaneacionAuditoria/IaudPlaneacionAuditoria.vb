Imports Com.Alvozo.Modelo
Namespace audPlaneacionAuditoria
''' <summary>
''' Contract for audit planning. Nearly every parameter is an Integer id or fiscal year, and their
''' order varies between members, so a swapped argument compiles and runs against the wrong record;
''' check each signature before calling.
''' </summary>
Public Interface IaudPlaneacionAuditoria

    ''' <summary>
    ''' Permite eliminar una empresa auditada
    ''' </summary>
    ''' <param name="idSector"></param>
    ''' <param name="annoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Desactivar auditanoEmpresaSeleccionada, CalificacionFactor, Seguimiento, EmpresaSeleccionadaFactorxAuditanoEmpresaSelecionada
    ''' y auditanoEmpresaselecionadaxmodulo. Modulos Ciclo vida 7.1 y consolidación 3
    ''' </remarks>
    Function EliminarEmpresaAuditoriaSeleccionada(ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idEmpresaseleccionada As Integer) As Integer
    ''' <summary>
    ''' Permite consultar todas las empresas seleccionadas por una empresa auditora
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Modulos Ciclo vida 7.1</remarks>
    Function ConsultarEmpresasSeleccionadas(ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As DsEmpresaAuditoria

   
    ''' <summary>
    ''' Retorna los factores de riesgo por Empresa y Sector seleccionado
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <param name="idSector"></param>
    ''' <returns></returns>
    ''' <remarks>Modulo Ciclo de Vida 4.2</remarks>
    Function ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgo


    ''' <summary>
    ''' Guardar pesos de ponderación por factor de riesgo y tipoAuditoria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Sub GuardarPonderacionFactor(ByVal dsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria)

   
    ''' <summary>
    ''' Sector counterpart of GuardarPonderacionFactor, taking a DsFactorRiesgoSector instead of the
    ''' audit-type dataset.
    ''' </summary>
    Sub GuardarPonderacionFactorSector(ByVal dsFactorRiesgoSector As DsFactorRiesgoSector)

   
    Function ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As DsFactorRiesgoProcesoAuditado

    ''' <summary>
    ''' Company before year, while GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas and
    ''' GuardarAuditorPorTrabajoCandAuditoriaInternas take year before company.
    ''' </summary>
    Sub GuardarSeguimientos(ByVal DsSeguimiento As DsSeguimiento, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer)

    Function ConsultarGastosExternas(ByVal idTrabajoAudCandidato As Integer) As DsOtrosGastos
    Function ConsultarFactoresRiesgoPorProcesoPesoUnidad(ByVal idTipoAuditoria As Integer, ByVal idProceso As Integer, ByVal idFactor As Integer, ByVal annoFiscal As Integer, ByVal empresa As Integer) As DsFactorRiesgoCategoriaProceso

  
    ''' <summary>
    ''' Job id, year, then company; GuardarSeguimientos takes company before year.
    ''' </summary>
    Sub GuardarRespuestaCuestionarioFactorInternas(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado, ByVal idTrabajoAuditoria As Integer, ByVal annofiscal As Integer, ByVal idempresa As Integer)
    ''' <summary>
    ''' Same five Integer inputs as ConsultarRespuestaFactorRiesgoProceso, but ordered factor,
    ''' process, company, year, audit type; the other takes factor, audit type, company, process,
    ''' year.
    ''' </summary>
    Function ConsultarRespuestaFactorRiesgoAndProceso(ByVal idFactorRiesgo As Integer, ByVal idProceso As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idtipoAuditoria As Integer) As DsRespuestaFactorInterna
    Sub EliminarFactorRiesgoTipoAuditoria(ByVal DsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria)


    Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgo
    Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgo
    ''' <summary>
    ''' Identical signature to ConsultarFactoresRiesgoPorTipoAuditorias; only the name chooses
    ''' between them.
    ''' </summary>
    Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgoTipoAuditoria
    Function ConsultarFactoresRiesgoPorTipoAuditorias(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgoTipoAuditoria

    Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgoProcesoAuditado 

    ''' <summary>
    ''' Argument order differs from ConsultarRespuestaFactorRiesgoAndProceso: here the audit type
    ''' comes second and the process fourth.
    ''' </summary>
    Function ConsultarRespuestaFactorRiesgoProceso(ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal idProceso As Integer, ByVal annoFiscal As Integer) As DsRespuestaFactorInterna


    ''' <summary>
    ''' Same parameter list as the Cuestionario and sinX variants; job id comes before audit type,
    ''' the reverse of ConsultarFactoresRiesgoPorTipoAuditoria.
    ''' </summary>
    Function ConsultarFactoresRiesgoporTipoAuditoriaInterna(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As DsFactorRiesgoProcesoAuditado 'Modificado Tarea 539
    Function ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As DsFactorRiesgoProcesoAuditado

    ''' <summary>
    ''' Consultar Pesos de ponderación por proceso de los factores de riesgo por tipoAuditoria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarFactoresRiesgoPorProcesoPeso(ByVal idTipoAuditoria As Integer, ByVal idTrabajo As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsFactorRiesgoProcesoAuditado 'Modificado tarea 539

    Function ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
    Function ConsultartrabajosSeleccionados(ByVal annofiscal As Integer, ByVal idempresa As Integer) As DsTrabajosAuditoria
    ''' <summary>
    ''' Takes the year but no company id, unlike ConsultartrabajosSeleccionados.
    ''' </summary>
    Sub GuardarTrabajosAuditoriaSeleccionados(ByVal DsTrabajosAuditoria As DsTrabajosAuditoria, ByVal annofiscal As Integer)

    ''' <summary>
    ''' Takes a process id and the auditing firm last, whereas the sector-level
    ''' ConsultarResultadosPriorizacionSegunNivelSeguridad takes sector, company, year.
    ''' </summary>
    Function ConsultarResultadosPriorizacionSegunNivelSeguridadProceso(ByVal idProceso As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As DsHistoricoNivelSeguridad
    Function ConsultarResultadosExpoARiesgosFactor(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As DsResultadosExpoRiesgos
    Function ConsultarResultadosExpoARiesgosCategoria(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As DsResultadosExpoRiesgos

    Sub GuardarFactorRiesgoTipoAuditoria(ByVal dsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria)

    ''' <summary>
    ''' Fiscal year precedes the company id here, while ConsultarTrabajosAuditoriaPoridTipoAuditoria
    ''' takes company then year.
    ''' </summary>
    Function ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(ByVal TipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajosAuditoria
    ''' <summary>
    ''' Company id precedes the fiscal year, the reverse of the method above.
    ''' </summary>
    Function ConsultarTrabajosAuditoriaPoridTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria
    Function CargarTrabajo(ByVal Trabajo As Integer) As DsTrabajosAuditoria

#Region "Factor Riesgo" 'Subregion

    Function ConsultarFactoresRiesgoPorEmpresa(ByVal idEmpresa As Integer) As DsFactorRiesgo
    Function ConsultarFactoresRiesgoPorTipoAuditoriaClase(ByVal idEmpresa As Integer) As DsFactorRiesgo
     Function ConsultarFactoresRiesgoPorEmpresaInterna(ByVal idEmpresa As Integer) As DsFactorRiesgo
    ''' <summary>
    ''' Factor id comes before company here; BuscarFactorRiesgoPorDescripcion takes the company
    ''' first.
    ''' </summary>
    Function BuscarFactorRiesgoPorIdentificador(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer) As DsFactorRiesgo
    Function BuscarFactorRiesgoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionFactor As String) As DsFactorRiesgo
    Sub EliminarFactorRiesgo(ByVal idFactorRiesgo As Integer)
    Function ConsultarFactorRiesgoPorId(ByVal idFactorRiesgo As Integer) As DsFactorRiesgo
    Sub GuardarFactorRiesgo(ByVal factorRiesgo As DsFactorRiesgo)
    ''' <summary>
    ''' Unlike GuardarFactorRiesgo, these class variants return an Integer and take an extra
    ''' audit-type or sector id.
    ''' </summary>
    Function GuardarFactorRiesgoTipoAuditoriaClase(ByVal factorRiesgo As DsFactorRiesgo, ByVal idTipoauditoria As Integer) As Integer
    Function GuardarFactorRiesgoSectorClase(ByVal factorRiesgo As DsFactorRiesgo, ByVal idSector As Integer) As Integer
#End Region 'Factor Riesgo

#Region "Respuesta Factor" 'Esta subregion contiene metodos que permitiran el administrar las respuestas por factor 

    Function ConsultarRespuestasPorFactorRiesgo(ByVal idFactorRiesgo As Integer) As DsRespuestaFactor
    Sub GuardarRespuestaFactor(ByVal respuesta As DsRespuestaFactor)
    Sub GuardarPesosRespuestaPorFactor(ByVal dsRespuestaFactor As DsRespuestaFactor)
#End Region 'Respuesta Factor

    ''' <summary>
    '''  Retorna la fecha de inicio de la auditoria  de una empresa
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarFechaInicioAuditoria(ByVal idEmpresa As Integer) As DsPlanAnualAuditoria

    ''' <summary>
    ''' Retorna los sectores economicos seleccionados que se pueden auditar 
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la empresa auditora que selecciono los sectores economicos</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarSectoresEconomicosAuditadosPorEmpresa(ByVal idEmpresa As Integer) As DsSectorEconomico

    ''' <summary>
    ''' Retorna las empresas selecciondas por empresa auditora y sector que va auditar 
    ''' </summary>
    ''' <param name="idSector">Identificador del sector a auditar </param>
    ''' <param name="idEmpresa">Identificador de la empresa auditora que selecciono las empresas auditadas</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarEmpresasAuditadasPorEntidadAndSector(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa

    Function ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa


#Region "Evaluar Factor Riesgo" 'Sub-Region

    Function ConsultarFactoresRiesgoPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsFactorRiesgoEntidadAuditada 'Consulta de los factores que se pueden evaluar por empresa 
    ''' <summary>
    ''' The first two ids are swapped relative to ConsultarFactoresRiesgoporTipoAuditoriaInterna:
    ''' audit type comes before the job here.
    ''' </summary>
    Function ConsultarFactoresRiesgoPorTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal idTrabajoAuditoria As Integer, ByVal idempresa As Integer, ByVal annofiscal As Integer) As DsFactorRiesgoProcesoAuditado
    Function ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsRespuestaFactor 'Carga la respuesta seleccionada la tabla de hecho para la empresa auditora 
    Sub GuardarRespuestaCuestionarioFactor(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada, ByVal annofiscal As Integer, ByVal idEmpresaAuditora As Integer) ' Guarda las respuesta de la evaluación de un factor 

#End Region 'Evaluar Factor Riesgo

#Region "Prioriza Ejecucion Auditoria" 'Sub-Region

    ''' <summary>
    ''' Retorna el nivel de seguridad que necesita por proceso
    ''' </summary>
    ''' <param name="idSector"></param>
    ''' <param name="idEmpresa"></param>
    ''' <param name="annoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarResultadosPriorizacionSegunNivelSeguridad(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsHistoricoNivelSeguridad
    ''' <summary>
    ''' Positionally matches ConsultarFactoresRiesgoPorEntidadAuditada, but the name idEmpresa sits
    ''' first here and last there; match by position, not by name.
    ''' </summary>
    Function ConsultarResultadosCuestionarioFactoresPorNivSeg(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsFactorRiesgoEntidadAuditada ' Permite consultar los niveles de seguridad que debe tener cada proceso  de usuario clente(Relaccionados directamente con la evaluacion de las respuestas)
    ''' <summary>
    ''' Takes company before sector, while ConsultarResultadosPriorizacionSegunNivelSeguridad above
    ''' takes sector before company.
    ''' </summary>
    Function ReporteResultadosPriorizacionNivelSeguridadRequerido(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As DsHistoricoNivelSeguridad ' Permite obtener el codigo y el nombre del nivel de seguridad requerido 
    Sub CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal moduloPlaneacion As Integer, ByVal idempresaAuditora As Integer)
    Sub CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaauditora As Integer)


    ''' <summary>
    ''' Retorna los niveles de expocion a riesgos
    ''' </summary>
    ''' <param name="idSector"></param>
    ''' <param name="idEmpresa"></param>
    ''' <param name="annoFiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarResultadosPriorizacionSegunExpoARiesgos(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsHistoricoExpoARiesgos

    ''' <summary>
    ''' Seven Integer parameters; sector comes after company and year here, whereas
    ''' CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor puts it first.
    ''' </summary>
    Function ConsultarEstimacionImpactoFactorEnCategoria(ByVal idFactorRiesgo As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idSector As Integer, ByVal moduloPlaneacion As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoExpoARiesgosFactor

    ''' <summary>
    ''' The three Obtener members share one parameter list; ponderation and impact come back as
    ''' Decimal, the ranking as Integer.
    ''' </summary>
    Function ObtenerPonderacionFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Decimal
    Function ObtenerRankingFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer
    Function ObtenerImpactoFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Decimal
#End Region

#Region "Programacion General de Visitas" 'Sub-Region
    ''' <summary>
    ''' Retorna los trabajos creados por entidad tarea 323
    ''' </summary>
    ''' <param name="idEmpresaAuditada"></param>
    ''' <param name="annofiscal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarProgramacionVisitasPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal annofiscal As Integer, Optional ByVal idEmpresaAuditora As String = "") As DsTrabajoAudCandidato

    ''' <summary>
    ''' idEmpresa is a required Integer here, whereas ConsultarProgramacionVisitasPorEntidadAuditada
    ''' takes the auditing firm as an optional String.
    ''' </summary>
    Function ConsultarProgramacionVisitasPorProceso(ByVal idEmpresaAuditada As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato


    Function ConsultarProgramacionGeneral(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsProgramacionGeneral

#End Region

    ''' <summary>
    ''' Retorna los datos basicos de un trabajo de auditoría
    ''' </summary>
    ''' <param name="idTrabajoAudCandidato"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConsultarDatosBasicosTrabajoCandidatoAuditoria(ByVal idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato
    
    Function ConsultarObjetivosPorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato

    Function ConsultarAlcancePorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer) As DsTrabajoAudCandidato

    Function ConsultarResponsablesPorTrabajoCandidaoAud(ByVal idTrabajoAudCandidato As Integer, ByVal idREsponsable As Integer) As DsTrabajoAudCandidato
    ''' <summary>
    ''' Adds year and company after the responsible id, which
    ''' ConsultarResponsablesPorTrabajoCandidaoAud does not take.
    ''' </summary>
    Function ConsultarResponsablesPorTrabajoCandidaoAudInternas(ByVal idTrabajoAudCandidato As Integer, ByVal idResponsable As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato 'Modificado Tarea 539
   
    ''' <summary>
    ''' Auditing firm precedes fiscal year, the reverse of GuardarDatosbasicosTrabajoCandidatoAud
    ''' and its Internas variant.
    ''' </summary>
    Function GuardarTrabajoCandidatoAud(ByVal trabajo As DsTrabajoAudCandidato, ByVal idempresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer

    Function GuardarTrabajoCandidatoAudProceso(ByVal trabajo As DsTrabajoAudCandidato) As Integer
    ''' <summary>
    ''' Year before firm; both are Integer, so passing them in GuardarTrabajoCandidatoAud's order
    ''' still compiles.
    ''' </summary>
    Function GuardarDatosbasicosTrabajoCandidatoAud(ByVal trabajo As DsTrabajoAudCandidato, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Integer

    Function GuardarDatosbasicosTrabajoCandidatoAudInternas(ByVal trabajo As DsTrabajoAudCandidato, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As Integer 'Modificado Tarea 539
    Function ConsultarTiemposEstimadosAuditoriaProgramada(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
    Function ConsultarTiemposEstimadosAuditoriaProgramadaexternas(ByVal idTrabajoAudCandidato As Integer, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato

    Function GuardarAuditorPorTrabajoCandAuditoria(ByVal auditor As DsResponsablesTrabajo) As Integer
    Function GuardarAuditorPorTrabajoCandAuditoriaInternas(ByVal auditor As DsResponsablesTrabajo, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Integer
    ''' <summary>
    ''' Parameter is named auditor but its type is DsOtrosGastos; named-argument calls must still
    ''' use auditor.
    ''' </summary>
    Function GuardarOtrosGastosPorTrabajoCandAuditoria(ByVal auditor As DsOtrosGastos) As Integer

    ''' <summary>
    ''' Returns the TipoAuditoria table itself rather than the whole DsTiposAuditoria that
    ''' ConsultarTiposAuditoria returns.
    ''' </summary>
    Function ObtenerTipoAuditoria() As DsTiposAuditoria.TipoAuditoriaDataTable
  
    Function ConsultarTiposAuditoria(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria

    Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As DsFactorRiesgoCategoriaProceso 'Modificado Tarea 539
    Sub GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas(ByVal asignacionPesos As DsFactorRiesgoCategoriaProceso, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) 'Modificado Tarea 539
    ''' <summary>
    ''' Returns an Integer, unlike the Eliminar Subs; company comes before year here.
    ''' </summary>
    Function EliminarTrabajosAuditoriaSeleccionados(ByVal idTipoAuditoria As Integer, ByVal idempresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajoAuditoria As Integer) As Integer 'Modificado Tarea 539
    ''' <summary>
    ''' No As clause, so the declared return type is Object; implementations must declare the same,
    ''' and callers receive an untyped value.
    ''' </summary>
    Function GuardarTrabajoAuditoria(ByVal trabajoAuditoria As DsTrabajosAuditoria)
    End Interface

End Namespace
