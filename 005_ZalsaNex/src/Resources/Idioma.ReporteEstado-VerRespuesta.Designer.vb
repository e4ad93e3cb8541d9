Option Strict On
Option Explicit On


Namespace Resources
    Partial Class Idioma

        Friend Shared ReadOnly Property ReporteEstadoRecomendacioensConsolidadoporEscenario() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteEstadoRecomendacioensConsolidadoporEscenario", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteEstadoRecomendacioensConsolidadoporSitio() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteEstadoRecomendacioensConsolidadoporSitio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteEstadoRecomendacioensporEscenario() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteEstadoRecomendacioensporEscenario", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteEstadoRecomendacioensporSitio() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteEstadoRecomendacioensporSitio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reporteEvaluacion() As String
            Get
                Return Idioma.ResourceManager.GetString("reporteEvaluacion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteEvaluacionExactitud() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteEvaluacionExactitud", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteHallazgoPruebaSustantiva() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteHallazgoPruebaSustantiva", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteHallazgosPruebasCumplimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteHallazgosPruebasCumplimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteParaEjecucion() As String
            Get
                Return Idioma.ResourceManager.GetString("ReporteParaEjecucion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reporteplaninternodetallado() As String
            Get
                Return Idioma.ResourceManager.GetString("reporteplaninternodetallado", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reporteplaninternoresumido() As String
            Get
                Return Idioma.ResourceManager.GetString("reporteplaninternoresumido", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResponsablesAccionesMejora() As String
            Get
                Return Idioma.ResourceManager.GetString("ResponsablesAccionesMejora", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResponsablesImplantar() As String
            Get
                Return Idioma.ResourceManager.GetString("ResponsablesImplantar", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResponsablessegArea() As String
            Get
                Return Idioma.ResourceManager.GetString("ResponsablessegArea", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResponsablesSupervisarImplantacion() As String
            Get
                Return Idioma.ResourceManager.GetString("ResponsablesSupervisarImplantacion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultadosPCporSitioyAmenaza() As String
            Get
                Return Idioma.ResourceManager.GetString("ResultadosPCporSitioyAmenaza", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultadosValidacion() As String
            Get
                Return Idioma.ResourceManager.GetString("ResultadosValidacion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResumenArea() As String
            Get
                Return Idioma.ResourceManager.GetString("ResumenArea", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resumenConsolidaAreas() As String
            Get
                Return Idioma.ResourceManager.GetString("resumenConsolidaAreas", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resumenCumplimientoControles() As String
            Get
                Return Idioma.ResourceManager.GetString("resumenCumplimientoControles", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resumenCumplimientoControlesAreaSitio() As String
            Get
                Return Idioma.ResourceManager.GetString("resumenCumplimientoControlesAreaSitio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resumenCunplimientoConsolidaArea() As String
            Get
                Return Idioma.ResourceManager.GetString("resumenCunplimientoConsolidaArea", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResumenExactitud() As String
            Get
                Return Idioma.ResourceManager.GetString("ResumenExactitud", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResumenExactitudAreaSitio() As String
            Get
                Return Idioma.ResourceManager.GetString("ResumenExactitudAreaSitio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resumenhallazgosyRecomendaciones() As String
            Get
                Return Idioma.ResourceManager.GetString("resumenhallazgosyRecomendaciones", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResumenPEConsolidadaporOC() As String
            Get
                Return Idioma.ResourceManager.GetString("ResumenPEConsolidadaporOC", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResumenPorArea() As String
            Get
                Return Idioma.ResourceManager.GetString("ResumenPorArea", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResumenXAmenaza() As String
            Get
                Return Idioma.ResourceManager.GetString("ResumenXAmenaza", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resumenXSitio() As String
            Get
                Return Idioma.ResourceManager.GetString("resumenXSitio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Revision() As String
            Get
                Return Idioma.ResourceManager.GetString("Revision", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvCodigoObligatorio() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvCodigoObligatorio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvEfectividadControl() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvEfectividadControl", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvFechaObligatoria() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvFechaObligatoria", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionCargo() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionCargo", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionModelo() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionModelo", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionMotivoNoConforme() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionMotivoNoConforme", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionMotivosIncumplimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionMotivosIncumplimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionProceso() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionProceso", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionTipoProceso() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionTipoProceso", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvSeleccionUsuario() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvSeleccionUsuario", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfvTipoControl() As String
            Get
                Return Idioma.ResourceManager.GetString("rfvTipoControl", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RIAntesControles() As String
            Get
                Return Idioma.ResourceManager.GetString("RIAntesControles", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptConsolidadoRecomendacionesTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptConsolidadoRecomendacionesTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptConsolidadoTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptConsolidadoTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptEstadisiticasHallazgosporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptEstadisiticasHallazgosporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptEstadisiticasRecomendacionesporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptEstadisiticasRecomendacionesporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptHallazgosCIporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptHallazgosCIporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptHallazgosPCporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptHallazgosPCporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptHallazgosPSporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptHallazgosPSporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptRecomendacionesCIporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptRecomendacionesCIporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptRecomendacionesPCporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptRecomendacionesPCporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RptRecomendacionesPSporTA() As String
            Get
                Return Idioma.ResourceManager.GetString("RptRecomendacionesPSporTA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rr() As String
            Get
                Return Idioma.ResourceManager.GetString("rr", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RRDespuesControles() As String
            Get
                Return Idioma.ResourceManager.GetString("RRDespuesControles", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RRDespuesPC() As String
            Get
                Return Idioma.ResourceManager.GetString("RRDespuesPC", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RRSegunPruebas() As String
            Get
                Return Idioma.ResourceManager.GetString("RRSegunPruebas", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rvfCodigoCuentaEntero() As String
            Get
                Return Idioma.ResourceManager.GetString("rvfCodigoCuentaEntero", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property S() As String
            Get
                Return Idioma.ResourceManager.GetString("S", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SAV() As String
            Get
                Return Idioma.ResourceManager.GetString("SAV", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SAVCobit() As String
            Get
                Return Idioma.ResourceManager.GetString("SAVCobit", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SCobit() As String
            Get
                Return Idioma.ResourceManager.GetString("SCobit", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccionAmenazasCumplimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccionAmenazasCumplimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Seleccionar() As String
            Get
                Return Idioma.ResourceManager.GetString("Seleccionar", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccionAreasinformeobligatoria() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccionAreasinformeobligatoria", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneCaracteristica() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneCaracteristica", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneEmpresa() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneEmpresa", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneEtapaSeguimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneEtapaSeguimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneMotivo() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneMotivo", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneNombreAuditor() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneNombreAuditor", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneOficinas() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneOficinas", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneRespuesta() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneRespuesta", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneTecnicaVerificacion() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneTecnicaVerificacion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneTipoAuditoria() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneTipoAuditoria", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Seleccioneunobjetivo() As String
            Get
                Return Idioma.ResourceManager.GetString("Seleccioneunobjetivo", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccioneunRequerimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccioneunRequerimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property seleccionMotivosIncumplimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("seleccionMotivosIncumplimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property seleccionMotivosIncumplimientoSeguimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("seleccionMotivosIncumplimientoSeguimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property seleccionMotivosIncumplimientoSeguimientoPC() As String
            Get
                Return Idioma.ResourceManager.GetString("seleccionMotivosIncumplimientoSeguimientoPC", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property seleccionMotivosIncumplimientoSeguimientoPS() As String
            Get
                Return Idioma.ResourceManager.GetString("seleccionMotivosIncumplimientoSeguimientoPS", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Seleccionrangofechas() As String
            Get
                Return Idioma.ResourceManager.GetString("Seleccionrangofechas", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccionSitio() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccionSitio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeleccionSitiosinformeobligatoria() As String
            Get
                Return Idioma.ResourceManager.GetString("SeleccionSitiosinformeobligatoria", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Selsitiosprueba() As String
            Get
                Return Idioma.ResourceManager.GetString("Selsitiosprueba", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ServidorSMTP() As String
            Get
                Return Idioma.ResourceManager.GetString("ServidorSMTP", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SinNumero() As String
            Get
                Return Idioma.ResourceManager.GetString("SinNumero", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SitioCheckObligatorio() As String
            Get
                Return Idioma.ResourceManager.GetString("SitioCheckObligatorio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SitioPrueba() As String
            Get
                Return Idioma.ResourceManager.GetString("SitioPrueba", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Sitios() As String
            Get
                Return Idioma.ResourceManager.GetString("Sitios", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SitiosObligaCheck() As String
            Get
                Return Idioma.ResourceManager.GetString("SitiosObligaCheck", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SitiosSeleccionados() As String
            Get
                Return Idioma.ResourceManager.GetString("SitiosSeleccionados", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TA() As String
            Get
                Return Idioma.ResourceManager.GetString("TA", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TecnicaNoElimina() As String
            Get
                Return Idioma.ResourceManager.GetString("TecnicaNoElimina", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TecnicaSeleccionadaExiste() As String
            Get
                Return Idioma.ResourceManager.GetString("TecnicaSeleccionadaExiste", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TecnicasPC() As String
            Get
                Return Idioma.ResourceManager.GetString("TecnicasPC", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TecnicaVerificacion() As String
            Get
                Return Idioma.ResourceManager.GetString("TecnicaVerificacion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoObjetivoPruebasCumplimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("TextoObjetivoPruebasCumplimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoObjetivoPruebasSustantivas() As String
            Get
                Return Idioma.ResourceManager.GetString("TextoObjetivoPruebasSustantivas", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoObjetivoSeguimientoControlInterno() As String
            Get
                Return Idioma.ResourceManager.GetString("TextoObjetivoSeguimientoControlInterno", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoObjetivoSeguimientoPruebasCumplimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("TextoObjetivoSeguimientoPruebasCumplimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoObjetivoSeguimientoPruebasSustantivas() As String
            Get
                Return Idioma.ResourceManager.GetString("TextoObjetivoSeguimientoPruebasSustantivas", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TipoAuditoriaObligatorio() As String
            Get
                Return Idioma.ResourceManager.GetString("TipoAuditoriaObligatorio", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAreasSeleccionadaPC() As String
            Get
                Return Idioma.ResourceManager.GetString("TitAreasSeleccionadaPC", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitBackups() As String
            Get
                Return Idioma.ResourceManager.GetString("TitBackups", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstadisticasRecomendaciones() As String
            Get
                Return Idioma.ResourceManager.GetString("TitEstadisticasRecomendaciones", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property titImpacto() As String
            Get
                Return Idioma.ResourceManager.GetString("titImpacto", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlaneacionSeguimiento() As String
            Get
                Return Idioma.ResourceManager.GetString("TitPlaneacionSeguimiento", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property titProbabilidad() As String
            Get
                Return Idioma.ResourceManager.GetString("titProbabilidad", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSitiosSeleccionadosPC() As String
            Get
                Return Idioma.ResourceManager.GetString("TitSitiosSeleccionadosPC", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitTiempoAsignadoAuditor() As String
            Get
                Return Idioma.ResourceManager.GetString("TitTiempoAsignadoAuditor", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Totales() As String
            Get
                Return Idioma.ResourceManager.GetString("Totales", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TotalRecomendaciones() As String
            Get
                Return Idioma.ResourceManager.GetString("TotalRecomendaciones", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TotalVecesArea() As String
            Get
                Return Idioma.ResourceManager.GetString("TotalVecesArea", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TotalVecesAuditoria() As String
            Get
                Return Idioma.ResourceManager.GetString("TotalVecesAuditoria", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UltimaFechaCorte() As String
            Get
                Return Idioma.ResourceManager.GetString("UltimaFechaCorte", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UltimaFechaCorteMayor() As String
            Get
                Return Idioma.ResourceManager.GetString("UltimaFechaCorteMayor", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UsuarioBackup() As String
            Get
                Return Idioma.ResourceManager.GetString("UsuarioBackup", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Validacion() As String
            Get
                Return Idioma.ResourceManager.GetString("Validacion", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidacionInforme() As String
            Get
                Return Idioma.ResourceManager.GetString("ValidacionInforme", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidadoCon() As String
            Get
                Return Idioma.ResourceManager.GetString("ValidadoCon", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidadoConObliga() As String
            Get
                Return Idioma.ResourceManager.GetString("ValidadoConObliga", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VerifiquedatosConfiguración() As String
            Get
                Return Idioma.ResourceManager.GetString("VerifiquedatosConfiguración", Idioma.resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VerRespuesta() As String
            Get
                Return Idioma.ResourceManager.GetString("VerRespuesta", Idioma.resourceCulture)
            End Get
        End Property


    End Class
End Namespace
