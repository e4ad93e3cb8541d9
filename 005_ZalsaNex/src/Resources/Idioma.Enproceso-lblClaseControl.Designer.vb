Namespace Resources
Partial Friend Class Idioma

    Friend Shared ReadOnly Property Enproceso() As String
        Get
            Return ResourceManager.GetString("Enproceso", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Enviar() As String
        Get
            Return ResourceManager.GetString("Enviar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EnvioCorreoPrueba() As String
        Get
            Return ResourceManager.GetString("EnvioCorreoPrueba", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EnvioEmailSatisfactorio() As String
        Get
            Return ResourceManager.GetString("EnvioEmailSatisfactorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property errTipoImpactoNoConfigurado() As String
        Get
            Return ResourceManager.GetString("errTipoImpactoNoConfigurado", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EscenarioRiesgo() As String
        Get
            Return ResourceManager.GetString("EscenarioRiesgo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadisiticaMotivosSeguimiento() As String
        Get
            Return ResourceManager.GetString("EstadisiticaMotivosSeguimiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadisticaEstadoAccionMejora() As String
        Get
            Return ResourceManager.GetString("EstadisticaEstadoAccionMejora", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadisticaMotivosIncumpleSeguimiento() As String
        Get
            Return ResourceManager.GetString("EstadisticaMotivosIncumpleSeguimiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadisticasConsolidadaEscenario() As String
        Get
            Return ResourceManager.GetString("EstadisticasConsolidadaEscenario", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadisticasConsolidadaSitioPrueba() As String
        Get
            Return ResourceManager.GetString("EstadisticasConsolidadaSitioPrueba", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadoEstudio() As String
        Get
            Return ResourceManager.GetString("EstadoEstudio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadoPendiente() As String
        Get
            Return ResourceManager.GetString("EstadoPendiente", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstadoTerminaro() As String
        Get
            Return ResourceManager.GetString("EstadoTerminaro", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EstudioCotrolRisk() As String
        Get
            Return ResourceManager.GetString("EstudioCotrolRisk", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EvaluacionCaracteristica() As String
        Get
            Return ResourceManager.GetString("EvaluacionCaracteristica", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EvaluacionEtapaSeis() As String
        Get
            Return ResourceManager.GetString("EvaluacionEtapaSeis", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EvaluacionEtapaSiete() As String
        Get
            Return ResourceManager.GetString("EvaluacionEtapaSiete", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EvaluacionPEporCategoria() As String
        Get
            Return ResourceManager.GetString("EvaluacionPEporCategoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EvaluacionPEpordependencia() As String
        Get
            Return ResourceManager.GetString("EvaluacionPEpordependencia", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property EvaluacionPEporEscenario() As String
        Get
            Return ResourceManager.GetString("EvaluacionPEporEscenario", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property existeArchivoIgualNombre() As String
        Get
            Return ResourceManager.GetString("existeArchivoIgualNombre", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FaltaAsignarOficinasSitios() As String
        Get
            Return ResourceManager.GetString("FaltaAsignarOficinasSitios", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property faltaCC() As String
        Get
            Return ResourceManager.GetString("faltaCC", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property faltaCD() As String
        Get
            Return ResourceManager.GetString("faltaCD", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FaltaControlesAsignar() As String
        Get
            Return ResourceManager.GetString("FaltaControlesAsignar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property faltaCP() As String
        Get
            Return ResourceManager.GetString("faltaCP", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FaltansitiosDocumentarHallazgos() As String
        Get
            Return ResourceManager.GetString("FaltansitiosDocumentarHallazgos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FaltansitiosOpinar() As String
        Get
            Return ResourceManager.GetString("FaltansitiosOpinar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FaltansitiosRedactar() As String
        Get
            Return ResourceManager.GetString("FaltansitiosRedactar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FaltansitiosResponderChecklist() As String
        Get
            Return ResourceManager.GetString("FaltansitiosResponderChecklist", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaCompromiso() As String
        Get
            Return ResourceManager.GetString("FechaCompromiso", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaCompromisoImplantacion() As String
        Get
            Return ResourceManager.GetString("FechaCompromisoImplantacion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaCompromisoObligatoria() As String
        Get
            Return ResourceManager.GetString("FechaCompromisoObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaCorte() As String
        Get
            Return ResourceManager.GetString("FechaCorte", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaCreacion() As String
        Get
            Return ResourceManager.GetString("FechaCreacion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechadeCorteObligatoria() As String
        Get
            Return ResourceManager.GetString("FechadeCorteObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaDiseno() As String
        Get
            Return ResourceManager.GetString("FechaDiseno", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaDisenoObligatorio() As String
        Get
            Return ResourceManager.GetString("FechaDisenoObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaEmisionInforme() As String
        Get
            Return ResourceManager.GetString("FechaEmisionInforme", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaEnvio() As String
        Get
            Return ResourceManager.GetString("FechaEnvio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaRevision() As String
        Get
            Return ResourceManager.GetString("FechaRevision", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaSeguimiento() As String
        Get
            Return ResourceManager.GetString("FechaSeguimiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaSupervision() As String
        Get
            Return ResourceManager.GetString("FechaSupervision", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaUltimoSeguimiento() As String
        Get
            Return ResourceManager.GetString("FechaUltimoSeguimiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaValidacionInforme() As String
        Get
            Return ResourceManager.GetString("FechaValidacionInforme", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FechaValidacionInformeObliga() As String
        Get
            Return ResourceManager.GetString("FechaValidacionInformeObliga", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Filtrar() As String
        Get
            Return ResourceManager.GetString("Filtrar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FirmaMensaje() As String
        Get
            Return ResourceManager.GetString("FirmaMensaje", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FormatoCorreoNoValido() As String
        Get
            Return ResourceManager.GetString("FormatoCorreoNoValido", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FuncionarioObligatorio() As String
        Get
            Return ResourceManager.GetString("FuncionarioObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property GenerarCuestionario() As String
        Get
            Return ResourceManager.GetString("GenerarCuestionario", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property GradoSatisfaccion() As String
        Get
            Return ResourceManager.GetString("GradoSatisfaccion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property HabilitadoSSL() As String
        Get
            Return ResourceManager.GetString("HabilitadoSSL", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hallazgos() As String
        Get
            Return ResourceManager.GetString("Hallazgos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hallazgosauditoria() As String
        Get
            Return ResourceManager.GetString("Hallazgosauditoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property HallazgosSitio() As String
        Get
            Return ResourceManager.GetString("HallazgosSitio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property HallazgosXArea() As String
        Get
            Return ResourceManager.GetString("HallazgosXArea", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property HallazgosXAreaySitio() As String
        Get
            Return ResourceManager.GetString("HallazgosXAreaySitio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hallazgosyrecomendaciones() As String
        Get
            Return ResourceManager.GetString("Hallazgosyrecomendaciones", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property HorascargablesXAuditor() As String
        Get
            Return ResourceManager.GetString("HorascargablesXAuditor", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property I() As String
        Get
            Return ResourceManager.GetString("I", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IA() As String
        Get
            Return ResourceManager.GetString("IA", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property idArea() As String
        Get
            Return ResourceManager.GetString("idArea", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property idOficina() As String
        Get
            Return ResourceManager.GetString("idOficina", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property idRegional() As String
        Get
            Return ResourceManager.GetString("idRegional", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property idSitio() As String
        Get
            Return ResourceManager.GetString("idSitio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property impactoHallazgo() As String
        Get
            Return ResourceManager.GetString("impactoHallazgo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Implantadas() As String
        Get
            Return ResourceManager.GetString("Implantadas", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property imprimirCartaEntrega() As String
        Get
            Return ResourceManager.GetString("imprimirCartaEntrega", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ImprimircheckList() As String
        Get
            Return ResourceManager.GetString("ImprimircheckList", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InfoGeneralHallazgo() As String
        Get
            Return ResourceManager.GetString("InfoGeneralHallazgo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InformacionAmenaza() As String
        Get
            Return ResourceManager.GetString("InformacionAmenaza", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InformeE6XAreaySitio() As String
        Get
            Return ResourceManager.GetString("InformeE6XAreaySitio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InformeE6XSitioAmenaza() As String
        Get
            Return ResourceManager.GetString("InformeE6XSitioAmenaza", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IngresarRespuesta() As String
        Get
            Return ResourceManager.GetString("IngresarRespuesta", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IngresarResultados() As String
        Get
            Return ResourceManager.GetString("IngresarResultados", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property LaTecnica() As String
        Get
            Return ResourceManager.GetString("LaTecnica", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lbCantidaAuditoresObligatorio() As String
        Get
            Return ResourceManager.GetString("lbCantidaAuditoresObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lbDiasFeriadosObligatorio() As String
        Get
            Return ResourceManager.GetString("lbDiasFeriadosObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAbreviatura() As String
        Get
            Return ResourceManager.GetString("lblAbreviatura", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAbrir() As String
        Get
            Return ResourceManager.GetString("lblAbrir", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAbrirAuditoria() As String
        Get
            Return ResourceManager.GetString("lblAbrirAuditoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAbrirEstudio() As String
        Get
            Return ResourceManager.GetString("lblAbrirEstudio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAbrirNuevaAuditoria() As String
        Get
            Return ResourceManager.GetString("lblAbrirNuevaAuditoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAbrirNuevoMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblAbrirNuevoMonitoreo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAccion() As String
        Get
            Return ResourceManager.GetString("lblAccion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAccionesMejoramiento() As String
        Get
            Return ResourceManager.GetString("lblAccionesMejoramiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAccionesTratamiento() As String
        Get
            Return ResourceManager.GetString("lblAccionesTratamiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAccionHallazgo() As String
        Get
            Return ResourceManager.GetString("lblAccionHallazgo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAccionMejoramiento() As String
        Get
            Return ResourceManager.GetString("lblAccionMejoramiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAccionTratamiento() As String
        Get
            Return ResourceManager.GetString("lblAccionTratamiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAceptable() As String
        Get
            Return ResourceManager.GetString("lblAceptable", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAceptado() As String
        Get
            Return ResourceManager.GetString("lblAceptado", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblACO() As String
        Get
            Return ResourceManager.GetString("lblACO", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAct() As String
        Get
            Return ResourceManager.GetString("lblAct", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblActividad() As String
        Get
            Return ResourceManager.GetString("lblActividad", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblActividades() As String
        Get
            Return ResourceManager.GetString("lblActividades", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblActividadesAud() As String
        Get
            Return ResourceManager.GetString("lblActividadesAud", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblActividadesConPEapropiada() As String
        Get
            Return ResourceManager.GetString("lblActividadesConPEapropiada", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblActivo() As String
        Get
            Return ResourceManager.GetString("lblActivo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblActivos() As String
        Get
            Return ResourceManager.GetString("lblActivos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAdicionarAreas() As String
        Get
            Return ResourceManager.GetString("lblAdicionarAreas", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAdicionarCategoria() As String
        Get
            Return ResourceManager.GetString("lblAdicionarCategoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAdicionarEscenarios() As String
        Get
            Return ResourceManager.GetString("lblAdicionarEscenarios", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAdicionarFuncionarios() As String
        Get
            Return ResourceManager.GetString("lblAdicionarFuncionarios", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAdicionarMacroproceso() As String
        Get
            Return ResourceManager.GetString("lblAdicionarMacroproceso", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAdministrarEmpresa() As String
        Get
            Return ResourceManager.GetString("lblAdministrarEmpresa", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAgentes() As String
        Get
            Return ResourceManager.GetString("lblAgentes", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlcance() As String
        Get
            Return ResourceManager.GetString("lblAlcance", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlcanceAud() As String
        Get
            Return ResourceManager.GetString("lblAlcanceAud", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlcanceDuracion() As String
        Get
            Return ResourceManager.GetString("lblAlcanceDuracion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlcanceObligatorio() As String
        Get
            Return ResourceManager.GetString("lblAlcanceObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlerta() As String
        Get
            Return ResourceManager.GetString("lblAlerta", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAliasEmailobligatorio() As String
        Get
            Return ResourceManager.GetString("lblAliasEmailobligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlternativaManejo() As String
        Get
            Return ResourceManager.GetString("lblAlternativaManejo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlternativaTratamiento() As String
        Get
            Return ResourceManager.GetString("lblAlternativaTratamiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlternativaTratamientoObligatoria() As String
        Get
            Return ResourceManager.GetString("lblAlternativaTratamientoObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAlto() As String
        Get
            Return ResourceManager.GetString("lblAlto", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenaza() As String
        Get
            Return ResourceManager.GetString("lblAmenaza", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazaCategoria() As String
        Get
            Return ResourceManager.GetString("lblAmenazaCategoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazaControl() As String
        Get
            Return ResourceManager.GetString("lblAmenazaControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazaEscenario() As String
        Get
            Return ResourceManager.GetString("lblAmenazaEscenario", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazaMatSinAnalisis() As String
        Get
            Return ResourceManager.GetString("lblAmenazaMatSinAnalisis", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazaNoControl() As String
        Get
            Return ResourceManager.GetString("lblAmenazaNoControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazas() As String
        Get
            Return ResourceManager.GetString("lblAmenazas", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazasActuaControl() As String
        Get
            Return ResourceManager.GetString("lblAmenazasActuaControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazasConPEapropiada() As String
        Get
            Return ResourceManager.GetString("lblAmenazasConPEapropiada", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazasDebilidadE5() As String
        Get
            Return ResourceManager.GetString("lblAmenazasDebilidadE5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazasDebilidadE6() As String
        Get
            Return ResourceManager.GetString("lblAmenazasDebilidadE6", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenazasImpactadas() As String
        Get
            Return ResourceManager.GetString("lblAmenazasImpactadas", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAmenzaSinControl() As String
        Get
            Return ResourceManager.GetString("lblAmenzaSinControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAnalisis() As String
        Get
            Return ResourceManager.GetString("lblAnalisis", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAnalisisEvento() As String
        Get
            Return ResourceManager.GetString("lblAnalisisEvento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAnalisisRiesgos() As String
        Get
            Return ResourceManager.GetString("lblAnalisisRiesgos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAnnoFiscal() As String
        Get
            Return ResourceManager.GetString("lblAnnoFiscal", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAnoAuditoria() As String
        Get
            Return ResourceManager.GetString("lblAnoAuditoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAnterior() As String
        Get
            Return ResourceManager.GetString("lblAnterior", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblApellido() As String
        Get
            Return ResourceManager.GetString("lblApellido", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAplicacion() As String
        Get
            Return ResourceManager.GetString("lblAplicacion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAplicacionAuditada() As String
        Get
            Return ResourceManager.GetString("lblAplicacionAuditada", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblArea() As String
        Get
            Return ResourceManager.GetString("lblArea", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaAmenazaSinControl() As String
        Get
            Return ResourceManager.GetString("lblAreaAmenazaSinControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaEjecutoraObligatoria() As String
        Get
            Return ResourceManager.GetString("lblAreaEjecutoraObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaelegible() As String
        Get
            Return ResourceManager.GetString("lblAreaelegible", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaelegida() As String
        Get
            Return ResourceManager.GetString("lblAreaelegida", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaEncargada() As String
        Get
            Return ResourceManager.GetString("lblAreaEncargada", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaNoMonitoreada() As String
        Get
            Return ResourceManager.GetString("lblAreaNoMonitoreada", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreas() As String
        Get
            Return ResourceManager.GetString("lblAreas", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaSeleccionObligatorio() As String
        Get
            Return ResourceManager.GetString("lblAreaSeleccionObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAreaSupervisoraObligatoria() As String
        Get
            Return ResourceManager.GetString("lblAreaSupervisoraObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsignaAuditor() As String
        Get
            Return ResourceManager.GetString("lblAsignaAuditor", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsignaAuditorRegional() As String
        Get
            Return ResourceManager.GetString("lblAsignaAuditorRegional", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsignacion() As String
        Get
            Return ResourceManager.GetString("lblAsignacion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsignacionValoresNoValida() As String
        Get
            Return ResourceManager.GetString("lblAsignacionValoresNoValida", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsignar() As String
        Get
            Return ResourceManager.GetString("lblAsignar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsignarMotivos() As String
        Get
            Return ResourceManager.GetString("lblAsignarMotivos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblASO() As String
        Get
            Return ResourceManager.GetString("lblASO", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAspectosImpactados() As String
        Get
            Return ResourceManager.GetString("lblAspectosImpactados", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsterisco() As String
        Get
            Return ResourceManager.GetString("lblAsterisco", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsunto() As String
        Get
            Return ResourceManager.GetString("lblAsunto", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAsuntoObligatorio() As String
        Get
            Return ResourceManager.GetString("lblAsuntoObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAtender() As String
        Get
            Return ResourceManager.GetString("lblAtender", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAtributosControl() As String
        Get
            Return ResourceManager.GetString("lblAtributosControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAudapIngreso() As String
        Get
            Return ResourceManager.GetString("lblAudapIngreso", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditor() As String
        Get
            Return ResourceManager.GetString("lblAuditor", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditores() As String
        Get
            Return ResourceManager.GetString("lblAuditores", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoresAsigna() As String
        Get
            Return ResourceManager.GetString("lblAuditoresAsigna", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoresEnc() As String
        Get
            Return ResourceManager.GetString("lblAuditoresEnc", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoria() As String
        Get
            Return ResourceManager.GetString("lblAuditoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoriaBCP() As String
        Get
            Return ResourceManager.GetString("lblAuditoriaBCP", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoriaRERO() As String
        Get
            Return ResourceManager.GetString("lblAuditoriaRERO", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoriaSGR() As String
        Get
            Return ResourceManager.GetString("lblAuditoriaSGR", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditoriasPendientesSeguimiento() As String
        Get
            Return ResourceManager.GetString("lblAuditoriasPendientesSeguimiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblauditorplanobligatorio() As String
        Get
            Return ResourceManager.GetString("lblauditorplanobligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAuditorResponsable() As String
        Get
            Return ResourceManager.GetString("lblAuditorResponsable", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAutenticacionIncorrecta() As String
        Get
            Return ResourceManager.GetString("lblAutenticacionIncorrecta", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAutomatico() As String
        Get
            Return ResourceManager.GetString("lblAutomatico", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblAyuda() As String
        Get
            Return ResourceManager.GetString("lblAyuda", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBajo() As String
        Get
            Return ResourceManager.GetString("lblBajo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBeneficio() As String
        Get
            Return ResourceManager.GetString("lblBeneficio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBeneficioCosto() As String
        Get
            Return ResourceManager.GetString("lblBeneficioCosto", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBienvenido() As String
        Get
            Return ResourceManager.GetString("lblBienvenido", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBuscar() As String
        Get
            Return ResourceManager.GetString("lblBuscar", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBuscarPorAmenaza() As String
        Get
            Return ResourceManager.GetString("lblBuscarPorAmenaza", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBuscarPorCategoria() As String
        Get
            Return ResourceManager.GetString("lblBuscarPorCategoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblBuscarPorRelAmenazaControl() As String
        Get
            Return ResourceManager.GetString("lblBuscarPorRelAmenazaControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCalificacion() As String
        Get
            Return ResourceManager.GetString("lblCalificacion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCalificacionesImpacto() As String
        Get
            Return ResourceManager.GetString("lblCalificacionesImpacto", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCambiarPassword() As String
        Get
            Return ResourceManager.GetString("lblCambiarPassword", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCamposFuncionarioIgual() As String
        Get
            Return ResourceManager.GetString("lblCamposFuncionarioIgual", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCampoTextoObligatorio() As String
        Get
            Return ResourceManager.GetString("lblCampoTextoObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCantAuditores() As String
        Get
            Return ResourceManager.GetString("lblCantAuditores", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCantidad() As String
        Get
            Return ResourceManager.GetString("lblCantidad", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCantidadObligatoria() As String
        Get
            Return ResourceManager.GetString("lblCantidadObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCapitulo() As String
        Get
            Return ResourceManager.GetString("lblCapitulo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCapituloObligatorio() As String
        Get
            Return ResourceManager.GetString("lblCapituloObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCapitulos() As String
        Get
            Return ResourceManager.GetString("lblCapitulos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCaracterInvalidoPassword() As String
        Get
            Return ResourceManager.GetString("lblCaracterInvalidoPassword", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCaracterInvalidoUsuario() As String
        Get
            Return ResourceManager.GetString("lblCaracterInvalidoUsuario", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCaracterizacion() As String
        Get
            Return ResourceManager.GetString("lblCaracterizacion", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCargo() As String
        Get
            Return ResourceManager.GetString("lblCargo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCargoRemitenetObligatorio() As String
        Get
            Return ResourceManager.GetString("lblCargoRemitenetObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCargoRemitente() As String
        Get
            Return ResourceManager.GetString("lblCargoRemitente", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCargoResponsable() As String
        Get
            Return ResourceManager.GetString("lblCargoResponsable", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCargos() As String
        Get
            Return ResourceManager.GetString("lblCargos", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCartadeEntrega() As String
        Get
            Return ResourceManager.GetString("lblCartadeEntrega", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCategoria() As String
        Get
            Return ResourceManager.GetString("lblCategoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCategoriaConimpacto() As String
        Get
            Return ResourceManager.GetString("lblCategoriaConimpacto", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCategoriaNoCriticaEnEstudio() As String
        Get
            Return ResourceManager.GetString("lblCategoriaNoCriticaEnEstudio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCategoriaNoMonitoreada() As String
        Get
            Return ResourceManager.GetString("lblCategoriaNoMonitoreada", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCategorias() As String
        Get
            Return ResourceManager.GetString("lblCategorias", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCategoriasActuaControl() As String
        Get
            Return ResourceManager.GetString("lblCategoriasActuaControl", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCausasHallazgo() As String
        Get
            Return ResourceManager.GetString("lblCausasHallazgo", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCausasHallazgoObligatorio() As String
        Get
            Return ResourceManager.GetString("lblCausasHallazgoObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCheckAutoaseguramiento() As String
        Get
            Return ResourceManager.GetString("lblCheckAutoaseguramiento", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblChurman() As String
        Get
            Return ResourceManager.GetString("lblChurman", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCiudad() As String
        Get
            Return ResourceManager.GetString("lblCiudad", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCiudadObligatoria() As String
        Get
            Return ResourceManager.GetString("lblCiudadObligatoria", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCiudadOrigen() As String
        Get
            Return ResourceManager.GetString("lblCiudadOrigen", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblCiudadOrigenObligatorio() As String
        Get
            Return ResourceManager.GetString("lblCiudadOrigenObligatorio", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblClaseArea() As String
        Get
            Return ResourceManager.GetString("lblClaseArea", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblClaseControl() As String
        Get
            Return ResourceManager.GetString("lblClaseControl", resourceCulture)
        End Get
    End Property

End Class
End Namespace
