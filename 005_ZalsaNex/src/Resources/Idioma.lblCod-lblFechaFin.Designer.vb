Option Strict On
Option Explicit On

Namespace Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    Partial Friend Class Idioma
        
        Friend Shared ReadOnly Property lblCod() As String
            Get
                Return ResourceManager.GetString("lblCod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCodCargaMasiva() As String
            Get
                Return ResourceManager.GetString("lblCodCargaMasiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCodigo() As String
            Get
                Return ResourceManager.GetString("lblCodigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCodigoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblCodigoObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCodigoPI() As String
            Get
                Return ResourceManager.GetString("lblCodigoPI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblComentario() As String
            Get
                Return ResourceManager.GetString("lblComentario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblComentarioBackup() As String
            Get
                Return ResourceManager.GetString("lblComentarioBackup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblComentarios() As String
            Get
                Return ResourceManager.GetString("lblComentarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblComResultados() As String
            Get
                Return ResourceManager.GetString("lblComResultados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblconclusion() As String
            Get
                Return ResourceManager.GetString("lblconclusion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblConfAlertas() As String
            Get
                Return ResourceManager.GetString("lblConfAlertas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblConfiguracionAlertas() As String
            Get
                Return ResourceManager.GetString("lblConfiguracionAlertas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblConfiguracionCoreosCorporativos() As String
            Get
                Return ResourceManager.GetString("lblConfiguracionCoreosCorporativos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblConfigurar() As String
            Get
                Return ResourceManager.GetString("lblConfigurar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblContacto() As String
            Get
                Return ResourceManager.GetString("lblContacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblContrasenaNumero() As String
            Get
                Return ResourceManager.GetString("lblContrasenaNumero", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblContrasenaObligatoria() As String
            Get
                Return ResourceManager.GetString("lblContrasenaObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControl() As String
            Get
                Return ResourceManager.GetString("lblControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControles() As String
            Get
                Return ResourceManager.GetString("lblControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControlesBaseEmpresa() As String
            Get
                Return ResourceManager.GetString("lblControlesBaseEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControlesCumplidosNoSuf() As String
            Get
                Return ResourceManager.GetString("lblControlesCumplidosNoSuf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControlesNoCumplidos() As String
            Get
                Return ResourceManager.GetString("lblControlesNoCumplidos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControlesRequeridos() As String
            Get
                Return ResourceManager.GetString("lblControlesRequeridos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblControlObjetivos() As String
            Get
                Return ResourceManager.GetString("lblControlObjetivos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCorreo() As String
            Get
                Return ResourceManager.GetString("lblCorreo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCorreoNoValido() As String
            Get
                Return ResourceManager.GetString("lblCorreoNoValido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCorreoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblCorreoObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCosto() As String
            Get
                Return ResourceManager.GetString("lblCosto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostoBeneficio() As String
            Get
                Return ResourceManager.GetString("lblCostoBeneficio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostoControles() As String
            Get
                Return ResourceManager.GetString("lblCostoControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostoHora() As String
            Get
                Return ResourceManager.GetString("lblCostoHora", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostosControlesPorAmenaza() As String
            Get
                Return ResourceManager.GetString("lblCostosControlesPorAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostosEst() As String
            Get
                Return ResourceManager.GetString("lblCostosEst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostosPersonal() As String
            Get
                Return ResourceManager.GetString("lblCostosPersonal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCostototalAuditor() As String
            Get
                Return ResourceManager.GetString("lblCostototalAuditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCreacion() As String
            Get
                Return ResourceManager.GetString("lblCreacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCrearEstudio() As String
            Get
                Return ResourceManager.GetString("lblCrearEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterio() As String
            Get
                Return ResourceManager.GetString("lblCriterio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacion() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacion1() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacion1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacion2() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacion2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacion3() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacion3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacion4() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacion4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacion5() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacion5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionOTRO_PERR1() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionOTRO_PERR1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionOTRO_PERR2() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionOTRO_PERR2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionOTRO_PERR3() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionOTRO_PERR3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionOTRO_PERR4() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionOTRO_PERR4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionPERR() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionPERR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionPERR1() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionPERR1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionPERR2() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionPERR2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionPERR3() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionPERR3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionPERR4() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionPERR4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriterioEvaluacionPERR5() As String
            Get
                Return ResourceManager.GetString("lblCriterioEvaluacionPERR5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCriticidad() As String
            Get
                Return ResourceManager.GetString("lblCriticidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCronograma() As String
            Get
                Return ResourceManager.GetString("lblCronograma", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCumplControl() As String
            Get
                Return ResourceManager.GetString("lblCumplControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCumplControlPorArea() As String
            Get
                Return ResourceManager.GetString("lblCumplControlPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCumplimientoControl() As String
            Get
                Return ResourceManager.GetString("lblCumplimientoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblCumplNormas() As String
            Get
                Return ResourceManager.GetString("lblCumplNormas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosAplicativo() As String
            Get
                Return ResourceManager.GetString("lblDatosAplicativo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosArea() As String
            Get
                Return ResourceManager.GetString("lblDatosArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosBasicos() As String
            Get
                Return ResourceManager.GetString("lblDatosBasicos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosCategoria() As String
            Get
                Return ResourceManager.GetString("lblDatosCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosDestino() As String
            Get
                Return ResourceManager.GetString("lblDatosDestino", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosEscenario() As String
            Get
                Return ResourceManager.GetString("lblDatosEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDatosOrigen() As String
            Get
                Return ResourceManager.GetString("lblDatosOrigen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDe() As String
            Get
                Return ResourceManager.GetString("lblDe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDebeSeleccionarAuditoria() As String
            Get
                Return ResourceManager.GetString("lblDebeSeleccionarAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDefinicionPlanMejoramiento() As String
            Get
                Return ResourceManager.GetString("lblDefinicionPlanMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDefinicionPlanTratamiento() As String
            Get
                Return ResourceManager.GetString("lblDefinicionPlanTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDefinir() As String
            Get
                Return ResourceManager.GetString("lblDefinir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDelphy() As String
            Get
                Return ResourceManager.GetString("lblDelphy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescargar() As String
            Get
                Return ResourceManager.GetString("lblDescargar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescribeRecomendacionObligatoria() As String
            Get
                Return ResourceManager.GetString("lblDescribeRecomendacionObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcioEstandarComparacionobligatorio() As String
            Get
                Return ResourceManager.GetString("lblDescripcioEstandarComparacionobligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcioImpacto() As String
            Get
                Return ResourceManager.GetString("lblDescripcioImpacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcion() As String
            Get
                Return ResourceManager.GetString("lblDescripcion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionAccionM() As String
            Get
                Return ResourceManager.GetString("lblDescripcionAccionM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionAccionT() As String
            Get
                Return ResourceManager.GetString("lblDescripcionAccionT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionAvance() As String
            Get
                Return ResourceManager.GetString("lblDescripcionAvance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionDetallada() As String
            Get
                Return ResourceManager.GetString("lblDescripcionDetallada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionDetalladaAccionM() As String
            Get
                Return ResourceManager.GetString("lblDescripcionDetalladaAccionM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionDetalladaAccionT() As String
            Get
                Return ResourceManager.GetString("lblDescripcionDetalladaAccionT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionesControl() As String
            Get
                Return ResourceManager.GetString("lblDescripcionesControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionImpactoObligatoriedad() As String
            Get
                Return ResourceManager.GetString("lblDescripcionImpactoObligatoriedad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionObligatorio() As String
            Get
                Return ResourceManager.GetString("lblDescripcionObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDescripcionRecomendacion() As String
            Get
                Return ResourceManager.GetString("lblDescripcionRecomendacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDestinatario() As String
            Get
                Return ResourceManager.GetString("lblDestinatario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDetalle() As String
            Get
                Return ResourceManager.GetString("lblDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDetalleHallazgoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblDetalleHallazgoObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDetalleObligatorio() As String
            Get
                Return ResourceManager.GetString("lblDetalleObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDetallePlan() As String
            Get
                Return ResourceManager.GetString("lblDetallePlan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDetalleRecomendacion() As String
            Get
                Return ResourceManager.GetString("lblDetalleRecomendacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDetalleRecomendacionObligatoria() As String
            Get
                Return ResourceManager.GetString("lblDetalleRecomendacionObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDiasCalend() As String
            Get
                Return ResourceManager.GetString("lblDiasCalend", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDiasCalendConFeriados() As String
            Get
                Return ResourceManager.GetString("lblDiasCalendConFeriados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDiasHabReq() As String
            Get
                Return ResourceManager.GetString("lblDiasHabReq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lbldiferencia() As String
            Get
                Return ResourceManager.GetString("lbldiferencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDireccionObligatoria() As String
            Get
                Return ResourceManager.GetString("lblDireccionObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDivisa() As String
            Get
                Return ResourceManager.GetString("lblDivisa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDivisas() As String
            Get
                Return ResourceManager.GetString("lblDivisas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lbldocemeses() As String
            Get
                Return ResourceManager.GetString("lbldocemeses", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lbldondeEsta() As String
            Get
                Return ResourceManager.GetString("lbldondeEsta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDr() As String
            Get
                Return ResourceManager.GetString("lblDr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDurEstimada() As String
            Get
                Return ResourceManager.GetString("lblDurEstimada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDurEstimadaObligatoria() As String
            Get
                Return ResourceManager.GetString("lblDurEstimadaObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDustribucionHoras() As String
            Get
                Return ResourceManager.GetString("lblDustribucionHoras", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEditar() As String
            Get
                Return ResourceManager.GetString("lblEditar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEditarImpacto() As String
            Get
                Return ResourceManager.GetString("lblEditarImpacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEfectividadA() As String
            Get
                Return ResourceManager.GetString("lblEfectividadA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEfectividadControl() As String
            Get
                Return ResourceManager.GetString("lblEfectividadControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEfectividadControles() As String
            Get
                Return ResourceManager.GetString("lblEfectividadControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEfectividadM() As String
            Get
                Return ResourceManager.GetString("lblEfectividadM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEfectuarSeguimientoYa() As String
            Get
                Return ResourceManager.GetString("lblEfectuarSeguimientoYa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEjecucionAud() As String
            Get
                Return ResourceManager.GetString("lblEjecucionAud", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEjecuta() As String
            Get
                Return ResourceManager.GetString("lblEjecuta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEjecutadoporObligatorio() As String
            Get
                Return ResourceManager.GetString("lblEjecutadoporObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEjecutarSegMejoramiento() As String
            Get
                Return ResourceManager.GetString("lblEjecutarSegMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEjecutarSegTratamientos() As String
            Get
                Return ResourceManager.GetString("lblEjecutarSegTratamientos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEjemplo() As String
            Get
                Return ResourceManager.GetString("lblEjemplo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblElaboradopor() As String
            Get
                Return ResourceManager.GetString("lblElaboradopor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblElaboradoRevisado() As String
            Get
                Return ResourceManager.GetString("lblElaboradoRevisado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblElaboradoRevisadoHallazgo() As String
            Get
                Return ResourceManager.GetString("lblElaboradoRevisadoHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblElementos() As String
            Get
                Return ResourceManager.GetString("lblElementos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblElementosSGR() As String
            Get
                Return ResourceManager.GetString("lblElementosSGR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEliminaAmenaza() As String
            Get
                Return ResourceManager.GetString("lblEliminaAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEliminacion() As String
            Get
                Return ResourceManager.GetString("lblEliminacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEliminacionRelacion() As String
            Get
                Return ResourceManager.GetString("lblEliminacionRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEliminar() As String
            Get
                Return ResourceManager.GetString("lblEliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEliminarRelacion() As String
            Get
                Return ResourceManager.GetString("lblEliminarRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEliminarRelacionExito() As String
            Get
                Return ResourceManager.GetString("lblEliminarRelacionExito", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEmailobligatorio() As String
            Get
                Return ResourceManager.GetString("lblEmailobligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEmpresa() As String
            Get
                Return ResourceManager.GetString("lblEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEmpresaAuditada() As String
            Get
                Return ResourceManager.GetString("lblEmpresaAuditada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEmpresaNoPriorizada() As String
            Get
                Return ResourceManager.GetString("lblEmpresaNoPriorizada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEmpresaporAuditar() As String
            Get
                Return ResourceManager.GetString("lblEmpresaporAuditar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEncargadoEjecutor() As String
            Get
                Return ResourceManager.GetString("lblEncargadoEjecutor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEncargados() As String
            Get
                Return ResourceManager.GetString("lblEncargados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEncargadoSupervisor() As String
            Get
                Return ResourceManager.GetString("lblEncargadoSupervisor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEnEstudio() As String
            Get
                Return ResourceManager.GetString("lblEnEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblErrorSumPesos() As String
            Get
                Return ResourceManager.GetString("lblErrorSumPesos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenario() As String
            Get
                Return ResourceManager.GetString("lblEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioAmenazaSinControl() As String
            Get
                Return ResourceManager.GetString("lblEscenarioAmenazaSinControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioAplicacion() As String
            Get
                Return ResourceManager.GetString("lblEscenarioAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioIT() As String
            Get
                Return ResourceManager.GetString("lblEscenarioIT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioNoMonitoreada() As String
            Get
                Return ResourceManager.GetString("lblEscenarioNoMonitoreada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioObligatorio() As String
            Get
                Return ResourceManager.GetString("lblEscenarioObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarios() As String
            Get
                Return ResourceManager.GetString("lblEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenariosActuaControl() As String
            Get
                Return ResourceManager.GetString("lblEscenariosActuaControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioSinAmenaza() As String
            Get
                Return ResourceManager.GetString("lblEscenarioSinAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioSinSeleccionAmenazas() As String
            Get
                Return ResourceManager.GetString("lblEscenarioSinSeleccionAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEscenarioTI() As String
            Get
                Return ResourceManager.GetString("lblEscenarioTI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEspecificaciones() As String
            Get
                Return ResourceManager.GetString("lblEspecificaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEspoRiesgoGraf() As String
            Get
                Return ResourceManager.GetString("lblEspoRiesgoGraf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstablecimientoRelacion() As String
            Get
                Return ResourceManager.GetString("lblEstablecimientoRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadisticasAmenazasDependencias() As String
            Get
                Return ResourceManager.GetString("lblEstadisticasAmenazasDependencias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadisticasAmenazasEscenarios() As String
            Get
                Return ResourceManager.GetString("lblEstadisticasAmenazasEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadisticasAmenazasPorCategorias() As String
            Get
                Return ResourceManager.GetString("lblEstadisticasAmenazasPorCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstado() As String
            Get
                Return ResourceManager.GetString("lblEstado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoAccionesMejoramiento() As String
            Get
                Return ResourceManager.GetString("lblEstadoAccionesMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoAccionMej() As String
            Get
                Return ResourceManager.GetString("lblEstadoAccionMej", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoAccionMejoramiento() As String
            Get
                Return ResourceManager.GetString("lblEstadoAccionMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoAccionTratamiento() As String
            Get
                Return ResourceManager.GetString("lblEstadoAccionTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoauditoriasplaneadas() As String
            Get
                Return ResourceManager.GetString("lblEstadoauditoriasplaneadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoInforme() As String
            Get
                Return ResourceManager.GetString("lblEstadoInforme", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoR() As String
            Get
                Return ResourceManager.GetString("lblEstadoR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoRecoM() As String
            Get
                Return ResourceManager.GetString("lblEstadoRecoM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstadoRecomendación() As String
            Get
                Return ResourceManager.GetString("lblEstadoRecomendación", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstAmenSinActivoParaRelacion() As String
            Get
                Return ResourceManager.GetString("lblEstAmenSinActivoParaRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstAmenSinAgenteParaRelacion() As String
            Get
                Return ResourceManager.GetString("lblEstAmenSinAgenteParaRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstAmenSinVulnParaRelacion() As String
            Get
                Return ResourceManager.GetString("lblEstAmenSinVulnParaRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstandarComparacion() As String
            Get
                Return ResourceManager.GetString("lblEstandarComparacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstSinAmenParaRelacion() As String
            Get
                Return ResourceManager.GetString("lblEstSinAmenParaRelacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstudio() As String
            Get
                Return ResourceManager.GetString("lblEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstudios() As String
            Get
                Return ResourceManager.GetString("lblEstudios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEstudioSinCategoria() As String
            Get
                Return ResourceManager.GetString("lblEstudioSinCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEtapa() As String
            Get
                Return ResourceManager.GetString("lblEtapa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEvaluacion() As String
            Get
                Return ResourceManager.GetString("lblEvaluacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEvaluacionPE() As String
            Get
                Return ResourceManager.GetString("lblEvaluacionPE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEvento() As String
            Get
                Return ResourceManager.GetString("lblEvento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEventoAmenazaSinControles() As String
            Get
                Return ResourceManager.GetString("lblEventoAmenazaSinControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEventoAmenazaSinVulnerabilidades() As String
            Get
                Return ResourceManager.GetString("lblEventoAmenazaSinVulnerabilidades", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEventoOperat() As String
            Get
                Return ResourceManager.GetString("lblEventoOperat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEventoOperativo() As String
            Get
                Return ResourceManager.GetString("lblEventoOperativo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEventoSinControles() As String
            Get
                Return ResourceManager.GetString("lblEventoSinControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEventoSinVulnerabilidades() As String
            Get
                Return ResourceManager.GetString("lblEventoSinVulnerabilidades", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExisteAuditoria() As String
            Get
                Return ResourceManager.GetString("lblExisteAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExito() As String
            Get
                Return ResourceManager.GetString("lblExito", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpoporCategoriaEmpresa() As String
            Get
                Return ResourceManager.GetString("lblExpoporCategoriaEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpoRiesgoPorActividad() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoPorActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpoRiesgoPorArea() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpoRiesgoPorCategoria() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpoRiesgoPorTipoArea() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoPorTipoArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExterna() As String
            Get
                Return ResourceManager.GetString("lblExterna", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExterno() As String
            Get
                Return ResourceManager.GetString("lblExterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExtremo() As String
            Get
                Return ResourceManager.GetString("lblExtremo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactor() As String
            Get
                Return ResourceManager.GetString("lblFactor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactorCostoControl() As String
            Get
                Return ResourceManager.GetString("lblFactorCostoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactorCostoCosteado() As String
            Get
                Return ResourceManager.GetString("lblFactorCostoCosteado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactores() As String
            Get
                Return ResourceManager.GetString("lblFactores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactoresCostoControles() As String
            Get
                Return ResourceManager.GetString("lblFactoresCostoControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactoresRiesgo() As String
            Get
                Return ResourceManager.GetString("lblFactoresRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactoressinRespuesta() As String
            Get
                Return ResourceManager.GetString("lblFactoressinRespuesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFactorObligatorio() As String
            Get
                Return ResourceManager.GetString("lblFactorObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFaltaInformacion() As String
            Get
                Return ResourceManager.GetString("lblFaltaInformacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFecha() As String
            Get
                Return ResourceManager.GetString("lblFecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaAlerta() As String
            Get
                Return ResourceManager.GetString("lblFechaAlerta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaAperturaAuditoria() As String
            Get
                Return ResourceManager.GetString("lblFechaAperturaAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaAperturaMonitoreo() As String
            Get
                Return ResourceManager.GetString("lblFechaAperturaMonitoreo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaCompromiso() As String
            Get
                Return ResourceManager.GetString("lblFechaCompromiso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaCompromisoObligatoria() As String
            Get
                Return ResourceManager.GetString("lblFechaCompromisoObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaConsumo() As String
            Get
                Return ResourceManager.GetString("lblFechaConsumo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaConsumoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblFechaConsumoObligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaElaboracion() As String
            Get
                Return ResourceManager.GetString("lblFechaElaboracion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFechaFin() As String
            Get
                Return ResourceManager.GetString("lblFechaFin", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
