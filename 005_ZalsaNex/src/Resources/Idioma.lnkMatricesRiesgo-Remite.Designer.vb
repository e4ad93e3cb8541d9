Namespace Resources

    Partial Friend Class Idioma

        Friend Shared ReadOnly Property lnkMatricesRiesgo() As String
            Get
                Return ResourceManager.GetString("lnkMatricesRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkMatrizRiesgoxFactor() As String
            Get
                Return ResourceManager.GetString("lnkMatrizRiesgoxFactor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkObjetivosControlAmenazas() As String
            Get
                Return ResourceManager.GetString("lnkObjetivosControlAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkObjetivosControlEscenarios() As String
            Get
                Return ResourceManager.GetString("lnkObjetivosControlEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkOpinionDisenador() As String
            Get
                Return ResourceManager.GetString("lnkOpinionDisenador", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkPlaneacionSeguimiento() As String
            Get
                Return ResourceManager.GetString("lnkPlaneacionSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkPlanManejoRiesgo() As String
            Get
                Return ResourceManager.GetString("lnkPlanManejoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkPlanMejoramiento() As String
            Get
                Return ResourceManager.GetString("lnkPlanMejoramiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkReportes() As String
            Get
                Return ResourceManager.GetString("lnkReportes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkResponderGuias() As String
            Get
                Return ResourceManager.GetString("lnkResponderGuias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkRiesgosVsAreas() As String
            Get
                Return ResourceManager.GetString("lnkRiesgosVsAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkRiesgosVsEscenarios() As String
            Get
                Return ResourceManager.GetString("lnkRiesgosVsEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkSeleccionControles() As String
            Get
                Return ResourceManager.GetString("lnkSeleccionControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkSituacionActual() As String
            Get
                Return ResourceManager.GetString("lnkSituacionActual", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkValorarRiesgos() As String
            Get
                Return ResourceManager.GetString("lnkValorarRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkValorPEyRR() As String
            Get
                Return ResourceManager.GetString("lnkValorPEyRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkVerAlternativa() As String
            Get
                Return ResourceManager.GetString("lnkVerAlternativa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkVerOficinas() As String
            Get
                Return ResourceManager.GetString("lnkVerOficinas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkVerReporteGeneral() As String
            Get
                Return ResourceManager.GetString("lnkVerReporteGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkVerReportePorCategoria() As String
            Get
                Return ResourceManager.GetString("lnkVerReportePorCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MantenimientoCaracteristica() As String
            Get
                Return ResourceManager.GetString("MantenimientoCaracteristica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MantenimientoCriterio() As String
            Get
                Return ResourceManager.GetString("MantenimientoCriterio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MantenimientoMotivoConformidad() As String
            Get
                Return ResourceManager.GetString("MantenimientoMotivoConformidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MantenimientoMotivosIncumplimiento() As String
            Get
                Return ResourceManager.GetString("MantenimientoMotivosIncumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MantenimientoZonas() As String
            Get
                Return ResourceManager.GetString("MantenimientoZonas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MantTrabajos() As String
            Get
                Return ResourceManager.GetString("MantTrabajos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MatrizPlanAnualPestanna() As String
            Get
                Return ResourceManager.GetString("MatrizPlanAnualPestanna", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MensajeParrafoCentral() As String
            Get
                Return ResourceManager.GetString("MensajeParrafoCentral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MensajeParrafoInicial() As String
            Get
                Return ResourceManager.GetString("MensajeParrafoInicial", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ModificarOficina() As String
            Get
                Return ResourceManager.GetString("ModificarOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ModRiesgoRequerido() As String
            Get
                Return ResourceManager.GetString("ModRiesgoRequerido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ModuloParametrizacion() As String
            Get
                Return ResourceManager.GetString("ModuloParametrizacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ModuloParametrizacionporempresa() As String
            Get
                Return ResourceManager.GetString("ModuloParametrizacionporempresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MotivoIncumplimiento() As String
            Get
                Return ResourceManager.GetString("MotivoIncumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Motivonoconformidad() As String
            Get
                Return ResourceManager.GetString("Motivonoconformidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Motivos() As String
            Get
                Return ResourceManager.GetString("Motivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MotivosIncumpleE6() As String
            Get
                Return ResourceManager.GetString("MotivosIncumpleE6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MotivosIncumplimientoPCSitio() As String
            Get
                Return ResourceManager.GetString("MotivosIncumplimientoPCSitio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MotivosNoConformidad() As String
            Get
                Return ResourceManager.GetString("MotivosNoConformidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MotivosNoConformidadPSSitio() As String
            Get
                Return ResourceManager.GetString("MotivosNoConformidadPSSitio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MotivosyoComentarios() As String
            Get
                Return ResourceManager.GetString("MotivosyoComentarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAARecomendacion() As String
            Get
                Return ResourceManager.GetString("msgAARecomendacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAdicionaTipoImpacto() As String
            Get
                Return ResourceManager.GetString("msgAdicionaTipoImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAgregaControl() As String
            Get
                Return ResourceManager.GetString("msgAgregaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgagregaFechaCorte() As String
            Get
                Return ResourceManager.GetString("msgagregaFechaCorte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAnulaNotAuditor() As String
            Get
                Return ResourceManager.GetString("msgAnulaNotAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("msgArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCierraEtapa() As String
            Get
                Return ResourceManager.GetString("msgCierraEtapa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgConfirmaTipoImpacto() As String
            Get
                Return ResourceManager.GetString("msgConfirmaTipoImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgControlSeleccionObligatoria() As String
            Get
                Return ResourceManager.GetString("msgControlSeleccionObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCopiaAuditoria() As String
            Get
                Return ResourceManager.GetString("msgCopiaAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCopiaEstudio() As String
            Get
                Return ResourceManager.GetString("msgCopiaEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDatoCompleto() As String
            Get
                Return ResourceManager.GetString("msgDatoCompleto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaActivo() As String
            Get
                Return ResourceManager.GetString("msgEliminaActivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaAgenteGenerador() As String
            Get
                Return ResourceManager.GetString("msgEliminaAgenteGenerador", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaAmenaza() As String
            Get
                Return ResourceManager.GetString("msgEliminaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaAreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("msgEliminaAreaOrganizacional", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaAreaPruebas() As String
            Get
                Return ResourceManager.GetString("msgEliminaAreaPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaAreaPruebasTodos() As String
            Get
                Return ResourceManager.GetString("msgEliminaAreaPruebasTodos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgeliminaAuditor() As String
            Get
                Return ResourceManager.GetString("msgeliminaAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaCargo() As String
            Get
                Return ResourceManager.GetString("msgEliminaCargo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaCategoria() As String
            Get
                Return ResourceManager.GetString("msgEliminaCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaCifraCritica() As String
            Get
                Return ResourceManager.GetString("msgEliminaCifraCritica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaControl() As String
            Get
                Return ResourceManager.GetString("msgEliminaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaCorreo() As String
            Get
                Return ResourceManager.GetString("msgEliminaCorreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaCriterioCobit() As String
            Get
                Return ResourceManager.GetString("msgEliminaCriterioCobit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaEscenario() As String
            Get
                Return ResourceManager.GetString("msgEliminaEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaEstudio() As String
            Get
                Return ResourceManager.GetString("msgEliminaEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaFactorImpactado() As String
            Get
                Return ResourceManager.GetString("msgEliminaFactorImpactado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaFactorRiesgo() As String
            Get
                Return ResourceManager.GetString("msgEliminaFactorRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaFrecuenciaAplicacionControl() As String
            Get
                Return ResourceManager.GetString("msgEliminaFrecuenciaAplicacionControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaFuncionario() As String
            Get
                Return ResourceManager.GetString("msgEliminaFuncionario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgeliminaGasto() As String
            Get
                Return ResourceManager.GetString("msgeliminaGasto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaMacroProceso() As String
            Get
                Return ResourceManager.GetString("msgEliminaMacroProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaModeloRiesgo() As String
            Get
                Return ResourceManager.GetString("msgEliminaModeloRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaMotivoIncumplimiento() As String
            Get
                Return ResourceManager.GetString("msgEliminaMotivoIncumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaObjetivoAuditoria() As String
            Get
                Return ResourceManager.GetString("msgEliminaObjetivoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaObjetivoControl() As String
            Get
                Return ResourceManager.GetString("msgEliminaObjetivoControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaOficina() As String
            Get
                Return ResourceManager.GetString("msgEliminaOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaOtrosRecursos() As String
            Get
                Return ResourceManager.GetString("msgEliminaOtrosRecursos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaPregunta() As String
            Get
                Return ResourceManager.GetString("msgEliminaPregunta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaProceso() As String
            Get
                Return ResourceManager.GetString("msgEliminaProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaPunto() As String
            Get
                Return ResourceManager.GetString("msgEliminaPunto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaPuntoInteres() As String
            Get
                Return ResourceManager.GetString("msgEliminaPuntoInteres", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaRecomendacion() As String
            Get
                Return ResourceManager.GetString("msgEliminaRecomendacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaReferenciaHallazgo() As String
            Get
                Return ResourceManager.GetString("msgEliminaReferenciaHallazgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaRelacion() As String
            Get
                Return ResourceManager.GetString("msgEliminaRelacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaRelacionCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("msgEliminaRelacionCategoriaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaSegmento() As String
            Get
                Return ResourceManager.GetString("msgEliminaSegmento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("msgEliminaTipoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaTipoImpacto() As String
            Get
                Return ResourceManager.GetString("msgEliminaTipoImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaTipoProceso() As String
            Get
                Return ResourceManager.GetString("msgEliminaTipoProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaVulnerabilidad() As String
            Get
                Return ResourceManager.GetString("msgEliminaVulnerabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEliminaZona() As String
            Get
                Return ResourceManager.GetString("msgEliminaZona", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgModificaActivo() As String
            Get
                Return ResourceManager.GetString("msgModificaActivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgModificaControl() As String
            Get
                Return ResourceManager.GetString("msgModificaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgReferenciaArchivoPermenente() As String
            Get
                Return ResourceManager.GetString("msgReferenciaArchivoPermenente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRIRecomendacion() As String
            Get
                Return ResourceManager.GetString("msgRIRecomendacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRSRecomendacion() As String
            Get
                Return ResourceManager.GetString("msgRSRecomendacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSeguroCerrarPlan() As String
            Get
                Return ResourceManager.GetString("msgSeguroCerrarPlan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSeleccionarTodaslasAreas() As String
            Get
                Return ResourceManager.GetString("msgSeleccionarTodaslasAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgTecnicaSeleccionObligatoria() As String
            Get
                Return ResourceManager.GetString("msgTecnicaSeleccionObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NCobit() As String
            Get
                Return ResourceManager.GetString("NCobit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NivelResponsabilidad() As String
            Get
                Return ResourceManager.GetString("NivelResponsabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoAuditorRegional() As String
            Get
                Return ResourceManager.GetString("NoAuditorRegional", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoCifrasCriticas() As String
            Get
                Return ResourceManager.GetString("NoCifrasCriticas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoeliminaObjetivo() As String
            Get
                Return ResourceManager.GetString("NoeliminaObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoeliminaRequerimiento() As String
            Get
                Return ResourceManager.GetString("NoeliminaRequerimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoEscenariosRiesgo() As String
            Get
                Return ResourceManager.GetString("NoEscenariosRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoExisteFechaCorte() As String
            Get
                Return ResourceManager.GetString("NoExisteFechaCorte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoExistenOtorsRecursosenAuditoria() As String
            Get
                Return ResourceManager.GetString("NoExistenOtorsRecursosenAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoGeneroHallazgos() As String
            Get
                Return ResourceManager.GetString("NoGeneroHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoHayAuditoria() As String
            Get
                Return ResourceManager.GetString("NoHayAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoInfoAfechaCorte() As String
            Get
                Return ResourceManager.GetString("NoInfoAfechaCorte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoInfoCompletaCartaEntrega() As String
            Get
                Return ResourceManager.GetString("NoInfoCompletaCartaEntrega", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NombreBackup() As String
            Get
                Return ResourceManager.GetString("NombreBackup", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NombreGrupoAuditor() As String
            Get
                Return ResourceManager.GetString("NombreGrupoAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NombreGrupoAuditorobliga() As String
            Get
                Return ResourceManager.GetString("NombreGrupoAuditorobliga", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NombreObjetivo() As String
            Get
                Return ResourceManager.GetString("NombreObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NombreObligatorio() As String
            Get
                Return ResourceManager.GetString("NombreObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property nombreUsuario() As String
            Get
                Return ResourceManager.GetString("nombreUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoObjetivosdeAuditoria() As String
            Get
                Return ResourceManager.GetString("NoObjetivosdeAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoRespuestasFactor() As String
            Get
                Return ResourceManager.GetString("NoRespuestasFactor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoSepuedeQuitarMotivo() As String
            Get
                Return ResourceManager.GetString("NoSepuedeQuitarMotivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NS() As String
            Get
                Return ResourceManager.GetString("NS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NuevaFechaCorte() As String
            Get
                Return ResourceManager.GetString("NuevaFechaCorte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NuevoNombreAuditoriaObligatorio() As String
            Get
                Return ResourceManager.GetString("NuevoNombreAuditoriaObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NuevoPassword() As String
            Get
                Return ResourceManager.GetString("NuevoPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NumeroId() As String
            Get
                Return ResourceManager.GetString("NumeroId", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NumeroIdObligatorio() As String
            Get
                Return ResourceManager.GetString("NumeroIdObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property objetivoEvaluacionCartaEntrega() As String
            Get
                Return ResourceManager.GetString("objetivoEvaluacionCartaEntrega", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ObjetivoPruebas() As String
            Get
                Return ResourceManager.GetString("ObjetivoPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ObjetivoSeguimiento() As String
            Get
                Return ResourceManager.GetString("ObjetivoSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Objetivosseleccionados() As String
            Get
                Return ResourceManager.GetString("Objetivosseleccionados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ObjetivosSeleccionar() As String
            Get
                Return ResourceManager.GetString("ObjetivosSeleccionar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property oficinasdeprueba() As String
            Get
                Return ResourceManager.GetString("oficinasdeprueba", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OpinionAuditorSeguiminetoObligatoria() As String
            Get
                Return ResourceManager.GetString("OpinionAuditorSeguiminetoObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property opinionGeneralAuditor() As String
            Get
                Return ResourceManager.GetString("opinionGeneralAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PanoramaRiesgosNiveldos() As String
            Get
                Return ResourceManager.GetString("PanoramaRiesgosNiveldos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PanoramaRiesgosNiveluno() As String
            Get
                Return ResourceManager.GetString("PanoramaRiesgosNiveluno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ParrafoCentralAuditoria() As String
            Get
                Return ResourceManager.GetString("ParrafoCentralAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ParrafoCentralFechaCompromiso() As String
            Get
                Return ResourceManager.GetString("ParrafoCentralFechaCompromiso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ParrafoCentralRecomendacion() As String
            Get
                Return ResourceManager.GetString("ParrafoCentralRecomendacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property parrafoInicialCartaEntrega() As String
            Get
                Return ResourceManager.GetString("parrafoInicialCartaEntrega", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property parrafoInicialpruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("parrafoInicialpruebasCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property parrafoInicialpruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("parrafoInicialpruebasSustantivas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property parrafoInicialSeguimientoControlInterno() As String
            Get
                Return ResourceManager.GetString("parrafoInicialSeguimientoControlInterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property parrafoInicialSeguimientoPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("parrafoInicialSeguimientoPruebasCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property parrafoInicialSeguimientoPruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("parrafoInicialSeguimientoPruebasSustantivas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PasswordDiferente() As String
            Get
                Return ResourceManager.GetString("PasswordDiferente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property pe() As String
            Get
                Return ResourceManager.GetString("pe", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PEControlInterno() As String
            Get
                Return ResourceManager.GetString("PEControlInterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PEDespuesPC() As String
            Get
                Return ResourceManager.GetString("PEDespuesPC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pendientes() As String
            Get
                Return ResourceManager.GetString("Pendientes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property perfilUsuario() As String
            Get
                Return ResourceManager.GetString("perfilUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PeriodoRevisado() As String
            Get
                Return ResourceManager.GetString("PeriodoRevisado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PESegunCumplimiento() As String
            Get
                Return ResourceManager.GetString("PESegunCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PEsegunpruebas() As String
            Get
                Return ResourceManager.GetString("PEsegunpruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Planeacion() As String
            Get
                Return ResourceManager.GetString("Planeacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneacionSeguimientoCI() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoCI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneacionSeguimientoControlInterno() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoControlInterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneacionSeguimientoPC() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoPC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneacionSeguimientopruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientopruebasCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneacionSeguimientopruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientopruebasSustantivas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneacionSeguimientoPS() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoPS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Planeado() As String
            Get
                Return ResourceManager.GetString("Planeado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaneaPrueba() As String
            Get
                Return ResourceManager.GetString("PlaneaPrueba", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Planear() As String
            Get
                Return ResourceManager.GetString("Planear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlanMejoramientoCI() As String
            Get
                Return ResourceManager.GetString("PlanMejoramientoCI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlanMejoramientoP() As String
            Get
                Return ResourceManager.GetString("PlanMejoramientoP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property pmp() As String
            Get
                Return ResourceManager.GetString("pmp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PMPControles() As String
            Get
                Return ResourceManager.GetString("PMPControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PMPDatosVerificados() As String
            Get
                Return ResourceManager.GetString("PMPDatosVerificados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PMPPruebas() As String
            Get
                Return ResourceManager.GetString("PMPPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property po() As String
            Get
                Return ResourceManager.GetString("po", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property POPruebas() As String
            Get
                Return ResourceManager.GetString("POPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorAuditor() As String
            Get
                Return ResourceManager.GetString("PorAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentajeArea() As String
            Get
                Return ResourceManager.GetString("PorcentajeArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property porcentajeCumplimiento() As String
            Get
                Return ResourceManager.GetString("porcentajeCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentajeExactitud() As String
            Get
                Return ResourceManager.GetString("PorcentajeExactitud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property porcentajeExporiesgos() As String
            Get
                Return ResourceManager.GetString("porcentajeExporiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentajeHoras() As String
            Get
                Return ResourceManager.GetString("PorcentajeHoras", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentajeHorasAsignadas() As String
            Get
                Return ResourceManager.GetString("PorcentajeHorasAsignadas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property porcentajeMotivos() As String
            Get
                Return ResourceManager.GetString("porcentajeMotivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentajeResponsabilidadObligatorio() As String
            Get
                Return ResourceManager.GetString("PorcentajeResponsabilidadObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentajeSitios() As String
            Get
                Return ResourceManager.GetString("PorcentajeSitios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorcentCumpleSegunPruebas() As String
            Get
                Return ResourceManager.GetString("PorcentCumpleSegunPruebas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property porcPO() As String
            Get
                Return ResourceManager.GetString("porcPO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PorTipoauditoria() As String
            Get
                Return ResourceManager.GetString("PorTipoauditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property procedimientoprueba() As String
            Get
                Return ResourceManager.GetString("procedimientoprueba", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property procedimientopruebaobligatorio() As String
            Get
                Return ResourceManager.GetString("procedimientopruebaobligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Promedio() As String
            Get
                Return ResourceManager.GetString("Promedio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property prueba() As String
            Get
                Return ResourceManager.GetString("prueba", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("PruebasCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("PruebasSustantivas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Puerto() As String
            Get
                Return ResourceManager.GetString("Puerto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property puntajeRta() As String
            Get
                Return ResourceManager.GetString("puntajeRta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecomendacionesHallazgosAuditoriaAUD() As String
            Get
                Return ResourceManager.GetString("RecomendacionesHallazgosAuditoriaAUD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecomendacionesVenceAreayResponsImplantar() As String
            Get
                Return ResourceManager.GetString("RecomendacionesVenceAreayResponsImplantar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecomendacionesVenceAuditorAsignado() As String
            Get
                Return ResourceManager.GetString("RecomendacionesVenceAuditorAsignado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecomendacionesVenceCargosRespImplantar() As String
            Get
                Return ResourceManager.GetString("RecomendacionesVenceCargosRespImplantar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecordatoriosUltimoEnvioAA() As String
            Get
                Return ResourceManager.GetString("RecordatoriosUltimoEnvioAA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecordatoriosUltimoEnvioRI() As String
            Get
                Return ResourceManager.GetString("RecordatoriosUltimoEnvioRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecordatoriosUltimoEnvioRS() As String
            Get
                Return ResourceManager.GetString("RecordatoriosUltimoEnvioRS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Recursos() As String
            Get
                Return ResourceManager.GetString("Recursos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecursosDisenoPrueba() As String
            Get
                Return ResourceManager.GetString("RecursosDisenoPrueba", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Redactar() As String
            Get
                Return ResourceManager.GetString("Redactar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ref() As String
            Get
                Return ResourceManager.GetString("Ref", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReferenciaObligatoria() As String
            Get
                Return ResourceManager.GetString("ReferenciaObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReferenciasDisenoyPlanEjecucionPT() As String
            Get
                Return ResourceManager.GetString("ReferenciasDisenoyPlanEjecucionPT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReferenciasHallazgosPT() As String
            Get
                Return ResourceManager.GetString("ReferenciasHallazgosPT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Regional() As String
            Get
                Return ResourceManager.GetString("Regional", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Remite() As String
            Get
                Return ResourceManager.GetString("Remite", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
