Namespace Resources

    Partial Friend Class Idioma

        Friend Shared ReadOnly Property lblSeleccionActividadAudObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionActividadAudObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAlternativa() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAlternativa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAmenazaObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAmenazaObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionar() As String
            Get
                Return ResourceManager.GetString("lblSeleccionar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionArea() As String
            Get
                Return ResourceManager.GetString("lblSeleccionArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAreaC() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAreaC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAreaControl() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAreaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAreaOrg() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAreaOrg", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAreaSuper() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAreaSuper", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionarImpacto() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionarMotivo() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarMotivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionarMotivos() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarMotivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionarPorElemento() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarPorElemento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionarRiesgoMenor() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarRiesgoMenor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionAuditorObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAuditorObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionCategoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionCategoriaObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionCategoriaObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionClaseControl() As String
            Get
                Return ResourceManager.GetString("lblSeleccionClaseControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionControlObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionControlObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionCriterio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionCriterio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionCriterios() As String
            Get
                Return ResourceManager.GetString("lblSeleccionCriterios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionDatosVerificar() As String
            Get
                Return ResourceManager.GetString("lblSeleccionDatosVerificar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionElementoReporte() As String
            Get
                Return ResourceManager.GetString("lblSeleccionElementoReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionEmpresa() As String
            Get
                Return ResourceManager.GetString("lblSeleccionEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionempresaPlanObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionempresaPlanObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccioneRegional() As String
            Get
                Return ResourceManager.GetString("lblSeleccioneRegional", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionEscenario() As String
            Get
                Return ResourceManager.GetString("lblSeleccionEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionEscenarioObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionEscenarioObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccioneSitios() As String
            Get
                Return ResourceManager.GetString("lblSeleccioneSitios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccioneTrabajo() As String
            Get
                Return ResourceManager.GetString("lblSeleccioneTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionFechaObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionFechaObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionFuncionarioObligatoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionFuncionarioObligatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionGenerarReporte() As String
            Get
                Return ResourceManager.GetString("lblSeleccionGenerarReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionGenerarReporteAud() As String
            Get
                Return ResourceManager.GetString("lblSeleccionGenerarReporteAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionImprimirGuiaDiligenciada() As String
            Get
                Return ResourceManager.GetString("lblSeleccionImprimirGuiaDiligenciada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionMacroproceso() As String
            Get
                Return ResourceManager.GetString("lblSeleccionMacroproceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionModeloObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionModeloObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionMotivoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionMotivoObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionObjetivoAudObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionObjetivoAudObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionOficina() As String
            Get
                Return ResourceManager.GetString("lblSeleccionOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionOficinas() As String
            Get
                Return ResourceManager.GetString("lblSeleccionOficinas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionOficinasAuditoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionOficinasAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionOficinasMonitoreo() As String
            Get
                Return ResourceManager.GetString("lblSeleccionOficinasMonitoreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionPrioridad() As String
            Get
                Return ResourceManager.GetString("lblSeleccionPrioridad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionRastros() As String
            Get
                Return ResourceManager.GetString("lblSeleccionRastros", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionResponderReporte() As String
            Get
                Return ResourceManager.GetString("lblSeleccionResponderReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionSubcategoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionSubcategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionTipoEstudio() As String
            Get
                Return ResourceManager.GetString("lblSeleccionTipoEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionTipoRespuesta() As String
            Get
                Return ResourceManager.GetString("lblSeleccionTipoRespuesta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionUnaAmenaza() As String
            Get
                Return ResourceManager.GetString("lblSeleccionUnaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionUnEscenario() As String
            Get
                Return ResourceManager.GetString("lblSeleccionUnEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionVistaConsolidado() As String
            Get
                Return ResourceManager.GetString("lblSeleccionVistaConsolidado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeleccionZona() As String
            Get
                Return ResourceManager.GetString("lblSeleccionZona", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSemanaReq() As String
            Get
                Return ResourceManager.GetString("lblSemanaReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSeparadorRuta() As String
            Get
                Return ResourceManager.GetString("lblSeparadorRuta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSi() As String
            Get
                Return ResourceManager.GetString("lblSi", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSignificadoRI() As String
            Get
                Return ResourceManager.GetString("lblSignificadoRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSignificadoRR() As String
            Get
                Return ResourceManager.GetString("lblSignificadoRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSiguiente() As String
            Get
                Return ResourceManager.GetString("lblSiguiente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSimboloMonedaLocal() As String
            Get
                Return ResourceManager.GetString("lblSimboloMonedaLocal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSinOficina() As String
            Get
                Return ResourceManager.GetString("lblSinOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSitiosCheckList() As String
            Get
                Return ResourceManager.GetString("lblSitiosCheckList", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSituacionRR() As String
            Get
                Return ResourceManager.GetString("lblSituacionRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSoftware() As String
            Get
                Return ResourceManager.GetString("lblSoftware", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSoftwareObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSoftwareObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSr() As String
            Get
                Return ResourceManager.GetString("lblSr", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSubcategoria() As String
            Get
                Return ResourceManager.GetString("lblSubcategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSubTitulo() As String
            Get
                Return ResourceManager.GetString("lblSubTitulo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSubTituloa() As String
            Get
                Return ResourceManager.GetString("lblSubTituloa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumaImpactoExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblSumaImpactoExpoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumaImpExpRiesgos() As String
            Get
                Return ResourceManager.GetString("lblSumaImpExpRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumaPorcentajeAuditores() As String
            Get
                Return ResourceManager.GetString("lblSumaPorcentajeAuditores", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumatoria() As String
            Get
                Return ResourceManager.GetString("lblSumatoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumPonderacionRtaNoValido() As String
            Get
                Return ResourceManager.GetString("lblSumPonderacionRtaNoValido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumPorcentajeNoValido() As String
            Get
                Return ResourceManager.GetString("lblSumPorcentajeNoValido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSumRtaNoValido() As String
            Get
                Return ResourceManager.GetString("lblSumRtaNoValido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSupervisa() As String
            Get
                Return ResourceManager.GetString("lblSupervisa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSupervisaTrabajaosInternos() As String
            Get
                Return ResourceManager.GetString("lblSupervisaTrabajaosInternos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSupervisor() As String
            Get
                Return ResourceManager.GetString("lblSupervisor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSupervisorObligatorio() As String
            Get
                Return ResourceManager.GetString("lblSupervisorObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTelefono() As String
            Get
                Return ResourceManager.GetString("lblTelefono", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTelefonoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblTelefonoObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTelefonos() As String
            Get
                Return ResourceManager.GetString("lblTelefonos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTerminado() As String
            Get
                Return ResourceManager.GetString("lblTerminado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTerminadoM() As String
            Get
                Return ResourceManager.GetString("lblTerminadoM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTextoCarta() As String
            Get
                Return ResourceManager.GetString("lblTextoCarta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTextoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblTextoObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTI() As String
            Get
                Return ResourceManager.GetString("lblTI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTiempoAuditor() As String
            Get
                Return ResourceManager.GetString("lblTiempoAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTiemposEstimados() As String
            Get
                Return ResourceManager.GetString("lblTiemposEstimados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTiemposEstimadosConFeriados() As String
            Get
                Return ResourceManager.GetString("lblTiemposEstimadosConFeriados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipo() As String
            Get
                Return ResourceManager.GetString("lblTipo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoAgente() As String
            Get
                Return ResourceManager.GetString("lblTipoAgente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoAlerta() As String
            Get
                Return ResourceManager.GetString("lblTipoAlerta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoArea() As String
            Get
                Return ResourceManager.GetString("lblTipoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("lblTipoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoCapitulo() As String
            Get
                Return ResourceManager.GetString("lblTipoCapitulo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoCapituloObligatorio() As String
            Get
                Return ResourceManager.GetString("lblTipoCapituloObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoControl() As String
            Get
                Return ResourceManager.GetString("lblTipoControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoEstandarComparacion() As String
            Get
                Return ResourceManager.GetString("lblTipoEstandarComparacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoEstudio() As String
            Get
                Return ResourceManager.GetString("lblTipoEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoImpacto() As String
            Get
                Return ResourceManager.GetString("lblTipoImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoPerdida() As String
            Get
                Return ResourceManager.GetString("lblTipoPerdida", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoProcesamiento() As String
            Get
                Return ResourceManager.GetString("lblTipoProcesamiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoProceso() As String
            Get
                Return ResourceManager.GetString("lblTipoProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTipoRespuesta() As String
            Get
                Return ResourceManager.GetString("lblTipoRespuesta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTiposAreas() As String
            Get
                Return ResourceManager.GetString("lblTiposAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lbltipoTecnica() As String
            Get
                Return ResourceManager.GetString("lbltipoTecnica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitGrafExpriesgo() As String
            Get
                Return ResourceManager.GetString("lblTitGrafExpriesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitGrafExpriesgoEmpresa() As String
            Get
                Return ResourceManager.GetString("lblTitGrafExpriesgoEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitGrafExpriesgoTrabajo() As String
            Get
                Return ResourceManager.GetString("lblTitGrafExpriesgoTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitRegistroUsuario() As String
            Get
                Return ResourceManager.GetString("lblTitRegistroUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTodo() As String
            Get
                Return ResourceManager.GetString("lblTodo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotal() As String
            Get
                Return ResourceManager.GetString("lblTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalAmenazas() As String
            Get
                Return ResourceManager.GetString("lblTotalAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalAT() As String
            Get
                Return ResourceManager.GetString("lblTotalAT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalHoras() As String
            Get
                Return ResourceManager.GetString("lblTotalHoras", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalHorasAuditor() As String
            Get
                Return ResourceManager.GetString("lblTotalHorasAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalHorasEtapa() As String
            Get
                Return ResourceManager.GetString("lblTotalHorasEtapa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalPorcentaje() As String
            Get
                Return ResourceManager.GetString("lblTotalPorcentaje", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalReduccionControl() As String
            Get
                Return ResourceManager.GetString("lblTotalReduccionControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTrabajo() As String
            Get
                Return ResourceManager.GetString("lblTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTrabajoAuditoria() As String
            Get
                Return ResourceManager.GetString("lblTrabajoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTrabajoCand() As String
            Get
                Return ResourceManager.GetString("lblTrabajoCand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTrabajoconrespuestas() As String
            Get
                Return ResourceManager.GetString("lblTrabajoconrespuestas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTrabajoObligatorio() As String
            Get
                Return ResourceManager.GetString("lblTrabajoObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lbltrabajoseleccionadocondetalle() As String
            Get
                Return ResourceManager.GetString("lbltrabajoseleccionadocondetalle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTrabajosprogramados() As String
            Get
                Return ResourceManager.GetString("lblTrabajosprogramados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUnica() As String
            Get
                Return ResourceManager.GetString("lblUnica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUsuario() As String
            Get
                Return ResourceManager.GetString("lblUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUsuarioInactivo() As String
            Get
                Return ResourceManager.GetString("lblUsuarioInactivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValCodigoNoValido() As String
            Get
                Return ResourceManager.GetString("lblValCodigoNoValido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionApellidoUsuario() As String
            Get
                Return ResourceManager.GetString("lblValidacionApellidoUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionComentario() As String
            Get
                Return ResourceManager.GetString("lblValidacionComentario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidaciondescripcion() As String
            Get
                Return ResourceManager.GetString("lblValidaciondescripcion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionFactorExpoAC() As String
            Get
                Return ResourceManager.GetString("lblValidacionFactorExpoAC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionFactorExpoDC() As String
            Get
                Return ResourceManager.GetString("lblValidacionFactorExpoDC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionHallazgo() As String
            Get
                Return ResourceManager.GetString("lblValidacionHallazgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionNombre() As String
            Get
                Return ResourceManager.GetString("lblValidacionNombre", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionNombreUsuario() As String
            Get
                Return ResourceManager.GetString("lblValidacionNombreUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionNumero() As String
            Get
                Return ResourceManager.GetString("lblValidacionNumero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionNumeroEntero() As String
            Get
                Return ResourceManager.GetString("lblValidacionNumeroEntero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionObservacion() As String
            Get
                Return ResourceManager.GetString("lblValidacionObservacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidacionVecesAno() As String
            Get
                Return ResourceManager.GetString("lblValidacionVecesAno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidadoconObligatorio() As String
            Get
                Return ResourceManager.GetString("lblValidadoconObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValidaLetras() As String
            Get
                Return ResourceManager.GetString("lblValidaLetras", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValor() As String
            Get
                Return ResourceManager.GetString("lblValor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorEntero() As String
            Get
                Return ResourceManager.GetString("lblValorEntero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorEnteroObligatorio() As String
            Get
                Return ResourceManager.GetString("lblValorEnteroObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorFinal() As String
            Get
                Return ResourceManager.GetString("lblValorFinal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorFinalObligatorio() As String
            Get
                Return ResourceManager.GetString("lblValorFinalObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorHora() As String
            Get
                Return ResourceManager.GetString("lblValorHora", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorHoraObliga() As String
            Get
                Return ResourceManager.GetString("lblValorHoraObliga", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorHoraObligatorio() As String
            Get
                Return ResourceManager.GetString("lblValorHoraObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorImpacto() As String
            Get
                Return ResourceManager.GetString("lblValorImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorIncorrecto() As String
            Get
                Return ResourceManager.GetString("lblValorIncorrecto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorInicial() As String
            Get
                Return ResourceManager.GetString("lblValorInicial", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorInicialNoValido() As String
            Get
                Return ResourceManager.GetString("lblValorInicialNoValido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorInicialObligatorio() As String
            Get
                Return ResourceManager.GetString("lblValorInicialObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorNoValido() As String
            Get
                Return ResourceManager.GetString("lblValorNoValido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorObligatorio() As String
            Get
                Return ResourceManager.GetString("lblValorObligatorio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorPE() As String
            Get
                Return ResourceManager.GetString("lblValorPE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorProbabilidad() As String
            Get
                Return ResourceManager.GetString("lblValorProbabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorPromedioRR() As String
            Get
                Return ResourceManager.GetString("lblValorPromedioRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorRI() As String
            Get
                Return ResourceManager.GetString("lblValorRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorRR() As String
            Get
                Return ResourceManager.GetString("lblValorRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorTotal() As String
            Get
                Return ResourceManager.GetString("lblValorTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblValorTotalActivo() As String
            Get
                Return ResourceManager.GetString("lblValorTotalActivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVer() As String
            Get
                Return ResourceManager.GetString("lblVer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerAnalisis() As String
            Get
                Return ResourceManager.GetString("lblVerAnalisis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCheckList() As String
            Get
                Return ResourceManager.GetString("lblVerCheckList", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCumplAmenazas() As String
            Get
                Return ResourceManager.GetString("lblVerCumplAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCumplAreas() As String
            Get
                Return ResourceManager.GetString("lblVerCumplAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCumplAreasNormas() As String
            Get
                Return ResourceManager.GetString("lblVerCumplAreasNormas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCumplCapitulos() As String
            Get
                Return ResourceManager.GetString("lblVerCumplCapitulos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCumplCategorias() As String
            Get
                Return ResourceManager.GetString("lblVerCumplCategorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerCumplEscenarios() As String
            Get
                Return ResourceManager.GetString("lblVerCumplEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVereficarRequerimientos() As String
            Get
                Return ResourceManager.GetString("lblVereficarRequerimientos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerificarNormas() As String
            Get
                Return ResourceManager.GetString("lblVerificarNormas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerMacroproceso() As String
            Get
                Return ResourceManager.GetString("lblVerMacroproceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerProgramacion() As String
            Get
                Return ResourceManager.GetString("lblVerProgramacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerRelacion() As String
            Get
                Return ResourceManager.GetString("lblVerRelacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerReporte() As String
            Get
                Return ResourceManager.GetString("lblVerReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerResultadosPrio() As String
            Get
                Return ResourceManager.GetString("lblVerResultadosPrio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVersionInforme() As String
            Get
                Return ResourceManager.GetString("lblVersionInforme", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVerSubcategorias() As String
            Get
                Return ResourceManager.GetString("lblVerSubcategorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVulnerabilidad() As String
            Get
                Return ResourceManager.GetString("lblVulnerabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVulnerabilidadesExplotadas() As String
            Get
                Return ResourceManager.GetString("lblVulnerabilidadesExplotadas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblZonaGeografica() As String
            Get
                Return ResourceManager.GetString("lblZonaGeografica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ListaAuditoresRegionalesSeleccionados() As String
            Get
                Return ResourceManager.GetString("ListaAuditoresRegionalesSeleccionados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property listaCompruebaChecklist() As String
            Get
                Return ResourceManager.GetString("listaCompruebaChecklist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ListaCompruebaDiligenciadaXAmenaza() As String
            Get
                Return ResourceManager.GetString("ListaCompruebaDiligenciadaXAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ListaCompruebaDiligenciadoXSitioyTecnica() As String
            Get
                Return ResourceManager.GetString("ListaCompruebaDiligenciadoXSitioyTecnica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ListaVerificaCifras() As String
            Get
                Return ResourceManager.GetString("ListaVerificaCifras", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkAnalisisIncumplimiento() As String
            Get
                Return ResourceManager.GetString("lnkAnalisisIncumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkControlesDependencias() As String
            Get
                Return ResourceManager.GetString("lnkControlesDependencias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkDefinicionPlan() As String
            Get
                Return ResourceManager.GetString("lnkDefinicionPlan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkDefinirEspecificaciones() As String
            Get
                Return ResourceManager.GetString("lnkDefinirEspecificaciones", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkDocumentarOcurrencia() As String
            Get
                Return ResourceManager.GetString("lnkDocumentarOcurrencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkEjecucionSeguimiento() As String
            Get
                Return ResourceManager.GetString("lnkEjecucionSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkEscenariosVsAreas() As String
            Get
                Return ResourceManager.GetString("lnkEscenariosVsAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkEvaluacionAmenazas() As String
            Get
                Return ResourceManager.GetString("lnkEvaluacionAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkEvaluacionProteccionOfrecida() As String
            Get
                Return ResourceManager.GetString("lnkEvaluacionProteccionOfrecida", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkEvaluar() As String
            Get
                Return ResourceManager.GetString("lnkEvaluar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkEvaluarSatisfaccionObjetivosControl() As String
            Get
                Return ResourceManager.GetString("lnkEvaluarSatisfaccionObjetivosControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkGenerarGuias() As String
            Get
                Return ResourceManager.GetString("lnkGenerarGuias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkGraficaPerfilRiesgoCategoria() As String
            Get
                Return ResourceManager.GetString("lnkGraficaPerfilRiesgoCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkGraficaRRPorCategoria() As String
            Get
                Return ResourceManager.GetString("lnkGraficaRRPorCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkGuiasAutocontrol() As String
            Get
                Return ResourceManager.GetString("lnkGuiasAutocontrol", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkGuiasMonitoreo() As String
            Get
                Return ResourceManager.GetString("lnkGuiasMonitoreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkIdentificarControlesNecesarios() As String
            Get
                Return ResourceManager.GetString("lnkIdentificarControlesNecesarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkMapaRiesgos() As String
            Get
                Return ResourceManager.GetString("lnkMapaRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lnkMarcoReferencia() As String
            Get
                Return ResourceManager.GetString("lnkMarcoReferencia", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
