Namespace Resources

Partial Friend Class Idioma

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeguimiento.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeguimiento() As String
        Get
            Return ResourceManager.GetString("lblNoSeguimiento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeleccion.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeleccion() As String
        Get
            Return ResourceManager.GetString("lblNoSeleccion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeleccionAlternativa.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeleccionAlternativa() As String
        Get
            Return ResourceManager.GetString("lblNoSeleccionAlternativa", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeleccionFactoresElegibles.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeleccionFactoresElegibles() As String
        Get
            Return ResourceManager.GetString("lblNoSeleccionFactoresElegibles", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeleccionFactoresElegidos.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeleccionFactoresElegidos() As String
        Get
            Return ResourceManager.GetString("lblNoSeleccionFactoresElegidos", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeleccionFactoresseleccionados.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeleccionFactoresseleccionados() As String
        Get
            Return ResourceManager.GetString("lblNoSeleccionFactoresseleccionados", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSeleccionOficinasAud.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSeleccionOficinasAud() As String
        Get
            Return ResourceManager.GetString("lblNoSeleccionOficinasAud", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSesionIniciadaOtroEquipo.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSesionIniciadaOtroEquipo() As String
        Get
            Return ResourceManager.GetString("lblNoSesionIniciadaOtroEquipo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoSubcategoria.
    '''</summary>
    Friend Shared ReadOnly Property lblNoSubcategoria() As String
        Get
            Return ResourceManager.GetString("lblNoSubcategoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNoTrabajoIngreso.
    '''</summary>
    Friend Shared ReadOnly Property lblNoTrabajoIngreso() As String
        Get
            Return ResourceManager.GetString("lblNoTrabajoIngreso", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNuevoNombre.
    '''</summary>
    Friend Shared ReadOnly Property lblNuevoNombre() As String
        Get
            Return ResourceManager.GetString("lblNuevoNombre", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNumDiasFeriados.
    '''</summary>
    Friend Shared ReadOnly Property lblNumDiasFeriados() As String
        Get
            Return ResourceManager.GetString("lblNumDiasFeriados", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblNumero.
    '''</summary>
    Friend Shared ReadOnly Property lblNumero() As String
        Get
            Return ResourceManager.GetString("lblNumero", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjControl.
    '''</summary>
    Friend Shared ReadOnly Property lblObjControl() As String
        Get
            Return ResourceManager.GetString("lblObjControl", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivoAplicacion.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivoAplicacion() As String
        Get
            Return ResourceManager.GetString("lblObjetivoAplicacion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivoECIobliga.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivoECIobliga() As String
        Get
            Return ResourceManager.GetString("lblObjetivoECIobliga", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivoevaluacionCI.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivoevaluacionCI() As String
        Get
            Return ResourceManager.GetString("lblObjetivoevaluacionCI", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivos.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivos() As String
        Get
            Return ResourceManager.GetString("lblObjetivos", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivosActuaControl.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivosActuaControl() As String
        Get
            Return ResourceManager.GetString("lblObjetivosActuaControl", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivosAud.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivosAud() As String
        Get
            Return ResourceManager.GetString("lblObjetivosAud", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObjetivosControl.
    '''</summary>
    Friend Shared ReadOnly Property lblObjetivosControl() As String
        Get
            Return ResourceManager.GetString("lblObjetivosControl", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObservaciones.
    '''</summary>
    Friend Shared ReadOnly Property lblObservaciones() As String
        Get
            Return ResourceManager.GetString("lblObservaciones", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObservacionobligatoria.
    '''</summary>
    Friend Shared ReadOnly Property lblObservacionobligatoria() As String
        Get
            Return ResourceManager.GetString("lblObservacionobligatoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObservacionTodo.
    '''</summary>
    Friend Shared ReadOnly Property lblObservacionTodo() As String
        Get
            Return ResourceManager.GetString("lblObservacionTodo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblObservacionTodoObligarotia.
    '''</summary>
    Friend Shared ReadOnly Property lblObservacionTodoObligarotia() As String
        Get
            Return ResourceManager.GetString("lblObservacionTodoObligarotia", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOficina.
    '''</summary>
    Friend Shared ReadOnly Property lblOficina() As String
        Get
            Return ResourceManager.GetString("lblOficina", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOficinaNoMonitoreada.
    '''</summary>
    Friend Shared ReadOnly Property lblOficinaNoMonitoreada() As String
        Get
            Return ResourceManager.GetString("lblOficinaNoMonitoreada", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOficinas.
    '''</summary>
    Friend Shared ReadOnly Property lblOficinas() As String
        Get
            Return ResourceManager.GetString("lblOficinas", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOpcion.
    '''</summary>
    Friend Shared ReadOnly Property lblOpcion() As String
        Get
            Return ResourceManager.GetString("lblOpcion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOpinionAuditor.
    '''</summary>
    Friend Shared ReadOnly Property lblOpinionAuditor() As String
        Get
            Return ResourceManager.GetString("lblOpinionAuditor", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOpinionAuditorObligatoria.
    '''</summary>
    Friend Shared ReadOnly Property lblOpinionAuditorObligatoria() As String
        Get
            Return ResourceManager.GetString("lblOpinionAuditorObligatoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOtros.
    '''</summary>
    Friend Shared ReadOnly Property lblOtros() As String
        Get
            Return ResourceManager.GetString("lblOtros", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblOtrosGastos.
    '''</summary>
    Friend Shared ReadOnly Property lblOtrosGastos() As String
        Get
            Return ResourceManager.GetString("lblOtrosGastos", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPais.
    '''</summary>
    Friend Shared ReadOnly Property lblPais() As String
        Get
            Return ResourceManager.GetString("lblPais", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPaisObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPaisObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPaisObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPapelesdeTrabajo.
    '''</summary>
    Friend Shared ReadOnly Property lblPapelesdeTrabajo() As String
        Get
            Return ResourceManager.GetString("lblPapelesdeTrabajo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPara.
    '''</summary>
    Friend Shared ReadOnly Property lblPara() As String
        Get
            Return ResourceManager.GetString("lblPara", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblParametrosMonitoreo.
    '''</summary>
    Friend Shared ReadOnly Property lblParametrosMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblParametrosMonitoreo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblParametrosSGR.
    '''</summary>
    Friend Shared ReadOnly Property lblParametrosSGR() As String
        Get
            Return ResourceManager.GetString("lblParametrosSGR", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblParaPlan.
    '''</summary>
    Friend Shared ReadOnly Property lblParaPlan() As String
        Get
            Return ResourceManager.GetString("lblParaPlan", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblparrafoinicial.
    '''</summary>
    Friend Shared ReadOnly Property lblparrafoinicial() As String
        Get
            Return ResourceManager.GetString("lblparrafoinicial", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblParrafoInicialObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblParrafoInicialObligatorio() As String
        Get
            Return ResourceManager.GetString("lblParrafoInicialObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPaso.
    '''</summary>
    Friend Shared ReadOnly Property lblPaso() As String
        Get
            Return ResourceManager.GetString("lblPaso", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPasoCuatroUno.
    '''</summary>
    Friend Shared ReadOnly Property lblPasoCuatroUno() As String
        Get
            Return ResourceManager.GetString("lblPasoCuatroUno", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPassword.
    '''</summary>
    Friend Shared ReadOnly Property lblPassword() As String
        Get
            Return ResourceManager.GetString("lblPassword", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPasswordDiferente.
    '''</summary>
    Friend Shared ReadOnly Property lblPasswordDiferente() As String
        Get
            Return ResourceManager.GetString("lblPasswordDiferente", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPasswordIgualAnterior.
    '''</summary>
    Friend Shared ReadOnly Property lblPasswordIgualAnterior() As String
        Get
            Return ResourceManager.GetString("lblPasswordIgualAnterior", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPE.
    '''</summary>
    Friend Shared ReadOnly Property lblPE() As String
        Get
            Return ResourceManager.GetString("lblPE", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPEMonitoreo.
    '''</summary>
    Friend Shared ReadOnly Property lblPEMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblPEMonitoreo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPEPorcentaje.
    '''</summary>
    Friend Shared ReadOnly Property lblPEPorcentaje() As String
        Get
            Return ResourceManager.GetString("lblPEPorcentaje", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPerfil.
    '''</summary>
    Friend Shared ReadOnly Property lblPerfil() As String
        Get
            Return ResourceManager.GetString("lblPerfil", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblperfilMatrizAuditoria.
    '''</summary>
    Friend Shared ReadOnly Property lblperfilMatrizAuditoria() As String
        Get
            Return ResourceManager.GetString("lblperfilMatrizAuditoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblperfilMatrizAuditoriaTA.
    '''</summary>
    Friend Shared ReadOnly Property lblperfilMatrizAuditoriaTA() As String
        Get
            Return ResourceManager.GetString("lblperfilMatrizAuditoriaTA", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblperfilMatrizAuditoriaTAExterna.
    '''</summary>
    Friend Shared ReadOnly Property lblperfilMatrizAuditoriaTAExterna() As String
        Get
            Return ResourceManager.GetString("lblperfilMatrizAuditoriaTAExterna", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPeriodoMonitoreo.
    '''</summary>
    Friend Shared ReadOnly Property lblPeriodoMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblPeriodoMonitoreo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPeriodoRevisadoObliga.
    '''</summary>
    Friend Shared ReadOnly Property lblPeriodoRevisadoObliga() As String
        Get
            Return ResourceManager.GetString("lblPeriodoRevisadoObliga", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPersonaldelAuditado.
    '''</summary>
    Friend Shared ReadOnly Property lblPersonaldelAuditado() As String
        Get
            Return ResourceManager.GetString("lblPersonaldelAuditado", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPeso.
    '''</summary>
    Friend Shared ReadOnly Property lblPeso() As String
        Get
            Return ResourceManager.GetString("lblPeso", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPesoEnteroObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPesoEnteroObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPesoEnteroObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPesoObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPesoObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPesoObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPesoObt.
    '''</summary>
    Friend Shared ReadOnly Property lblPesoObt() As String
        Get
            Return ResourceManager.GetString("lblPesoObt", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPesoRespuesta.
    '''</summary>
    Friend Shared ReadOnly Property lblPesoRespuesta() As String
        Get
            Return ResourceManager.GetString("lblPesoRespuesta", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPlaneacion.
    '''</summary>
    Friend Shared ReadOnly Property lblPlaneacion() As String
        Get
            Return ResourceManager.GetString("lblPlaneacion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPlaneacionAuditoria.
    '''</summary>
    Friend Shared ReadOnly Property lblPlaneacionAuditoria() As String
        Get
            Return ResourceManager.GetString("lblPlaneacionAuditoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPlaneacionFinalizada.
    '''</summary>
    Friend Shared ReadOnly Property lblPlaneacionFinalizada() As String
        Get
            Return ResourceManager.GetString("lblPlaneacionFinalizada", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPlanearSegMejoramiento.
    '''</summary>
    Friend Shared ReadOnly Property lblPlanearSegMejoramiento() As String
        Get
            Return ResourceManager.GetString("lblPlanearSegMejoramiento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPlanearSegTratamientos.
    '''</summary>
    Friend Shared ReadOnly Property lblPlanearSegTratamientos() As String
        Get
            Return ResourceManager.GetString("lblPlanearSegTratamientos", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPlanSeguimiento.
    '''</summary>
    Friend Shared ReadOnly Property lblPlanSeguimiento() As String
        Get
            Return ResourceManager.GetString("lblPlanSeguimiento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPMP.
    '''</summary>
    Friend Shared ReadOnly Property lblPMP() As String
        Get
            Return ResourceManager.GetString("lblPMP", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPO.
    '''</summary>
    Friend Shared ReadOnly Property lblPO() As String
        Get
            Return ResourceManager.GetString("lblPO", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPonderacion.
    '''</summary>
    Friend Shared ReadOnly Property lblPonderacion() As String
        Get
            Return ResourceManager.GetString("lblPonderacion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPonderacionEnteroObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPonderacionEnteroObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPonderacionEnteroObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPonderacionObligatoria.
    '''</summary>
    Friend Shared ReadOnly Property lblPonderacionObligatoria() As String
        Get
            Return ResourceManager.GetString("lblPonderacionObligatoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorAgente.
    '''</summary>
    Friend Shared ReadOnly Property lblPorAgente() As String
        Get
            Return ResourceManager.GetString("lblPorAgente", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorArea.
    '''</summary>
    Friend Shared ReadOnly Property lblPorArea() As String
        Get
            Return ResourceManager.GetString("lblPorArea", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorCategoria.
    '''</summary>
    Friend Shared ReadOnly Property lblPorCategoria() As String
        Get
            Return ResourceManager.GetString("lblPorCategoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblporcentaje.
    '''</summary>
    Friend Shared ReadOnly Property lblporcentaje() As String
        Get
            Return ResourceManager.GetString("lblporcentaje", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeAvance.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeAvance() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeAvance", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeAvanceAnterior.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeAvanceAnterior() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeAvanceAnterior", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeAvanceObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeAvanceObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeAvanceObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeAvancePendiente.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeAvancePendiente() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeAvancePendiente", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeCump.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeCump() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeCump", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblporcentajediferencia.
    '''</summary>
    Friend Shared ReadOnly Property lblporcentajediferencia() As String
        Get
            Return ResourceManager.GetString("lblporcentajediferencia", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeExpoRiesgo.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeExpoRiesgo() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeExpoRiesgo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeExpoRiesgoActividad.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeExpoRiesgoActividad() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeExpoRiesgoActividad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeExpoRiesgoArea.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeExpoRiesgoArea() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeExpoRiesgoArea", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeExpoRiesgoReq.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeExpoRiesgoReq() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeExpoRiesgoReq", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeExpoRiesgoTipoArea.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeExpoRiesgoTipoArea() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeExpoRiesgoTipoArea", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblporcentajeHorasObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblporcentajeHorasObligatorio() As String
        Get
            Return ResourceManager.GetString("lblporcentajeHorasObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajePE.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajePE() As String
        Get
            Return ResourceManager.GetString("lblPorcentajePE", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajePEMonitoreo.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajePEMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblPorcentajePEMonitoreo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeRR.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeRR() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeRR", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcentajeRRMonitoreo.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcentajeRRMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblPorcentajeRRMonitoreo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorcObtenido.
    '''</summary>
    Friend Shared ReadOnly Property lblPorcObtenido() As String
        Get
            Return ResourceManager.GetString("lblPorcObtenido", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorEscenario.
    '''</summary>
    Friend Shared ReadOnly Property lblPorEscenario() As String
        Get
            Return ResourceManager.GetString("lblPorEscenario", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblporHorasReales.
    '''</summary>
    Friend Shared ReadOnly Property lblporHorasReales() As String
        Get
            Return ResourceManager.GetString("lblporHorasReales", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorHorasReq.
    '''</summary>
    Friend Shared ReadOnly Property lblPorHorasReq() As String
        Get
            Return ResourceManager.GetString("lblPorHorasReq", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorProceso.
    '''</summary>
    Friend Shared ReadOnly Property lblPorProceso() As String
        Get
            Return ResourceManager.GetString("lblPorProceso", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorResponder.
    '''</summary>
    Friend Shared ReadOnly Property lblPorResponder() As String
        Get
            Return ResourceManager.GetString("lblPorResponder", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorSegmento.
    '''</summary>
    Friend Shared ReadOnly Property lblPorSegmento() As String
        Get
            Return ResourceManager.GetString("lblPorSegmento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPorUsuario.
    '''</summary>
    Friend Shared ReadOnly Property lblPorUsuario() As String
        Get
            Return ResourceManager.GetString("lblPorUsuario", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrecio.
    '''</summary>
    Friend Shared ReadOnly Property lblPrecio() As String
        Get
            Return ResourceManager.GetString("lblPrecio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrecioObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPrecioObligatorio() As String
        Get
            Return ResourceManager.GetString("lblPrecioObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblpreciototal.
    '''</summary>
    Friend Shared ReadOnly Property lblpreciototal() As String
        Get
            Return ResourceManager.GetString("lblpreciototal", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblpreciounidad.
    '''</summary>
    Friend Shared ReadOnly Property lblpreciounidad() As String
        Get
            Return ResourceManager.GetString("lblpreciounidad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPregCumplReq.
    '''</summary>
    Friend Shared ReadOnly Property lblPregCumplReq() As String
        Get
            Return ResourceManager.GetString("lblPregCumplReq", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntaAC.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntaAC() As String
        Get
            Return ResourceManager.GetString("lblPreguntaAC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntaControlAutomatico.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntaControlAutomatico() As String
        Get
            Return ResourceManager.GetString("lblPreguntaControlAutomatico", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntaControlManual.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntaControlManual() As String
        Get
            Return ResourceManager.GetString("lblPreguntaControlManual", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntaCumplNorma.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntaCumplNorma() As String
        Get
            Return ResourceManager.GetString("lblPreguntaCumplNorma", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntaEA.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntaEA() As String
        Get
            Return ResourceManager.GetString("lblPreguntaEA", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntaEC.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntaEC() As String
        Get
            Return ResourceManager.GetString("lblPreguntaEC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreguntas.
    '''</summary>
    Friend Shared ReadOnly Property lblPreguntas() As String
        Get
            Return ResourceManager.GetString("lblPreguntas", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPreliminar.
    '''</summary>
    Friend Shared ReadOnly Property lblPreliminar() As String
        Get
            Return ResourceManager.GetString("lblPreliminar", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrincipal.
    '''</summary>
    Friend Shared ReadOnly Property lblPrincipal() As String
        Get
            Return ResourceManager.GetString("lblPrincipal", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrioridad.
    '''</summary>
    Friend Shared ReadOnly Property lblPrioridad() As String
        Get
            Return ResourceManager.GetString("lblPrioridad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrioridadObligatoria.
    '''</summary>
    Friend Shared ReadOnly Property lblPrioridadObligatoria() As String
        Get
            Return ResourceManager.GetString("lblPrioridadObligatoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrioridadReco.
    '''</summary>
    Friend Shared ReadOnly Property lblPrioridadReco() As String
        Get
            Return ResourceManager.GetString("lblPrioridadReco", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrioridadRecoHallazgo.
    '''</summary>
    Friend Shared ReadOnly Property lblPrioridadRecoHallazgo() As String
        Get
            Return ResourceManager.GetString("lblPrioridadRecoHallazgo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPrioridadRecoM.
    '''</summary>
    Friend Shared ReadOnly Property lblPrioridadRecoM() As String
        Get
            Return ResourceManager.GetString("lblPrioridadRecoM", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProbabilidad.
    '''</summary>
    Friend Shared ReadOnly Property lblProbabilidad() As String
        Get
            Return ResourceManager.GetString("lblProbabilidad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProbabilidadAC.
    '''</summary>
    Friend Shared ReadOnly Property lblProbabilidadAC() As String
        Get
            Return ResourceManager.GetString("lblProbabilidadAC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProbabilidadDC.
    '''</summary>
    Friend Shared ReadOnly Property lblProbabilidadDC() As String
        Get
            Return ResourceManager.GetString("lblProbabilidadDC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProbabilidadImpacto.
    '''</summary>
    Friend Shared ReadOnly Property lblProbabilidadImpacto() As String
        Get
            Return ResourceManager.GetString("lblProbabilidadImpacto", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProceso.
    '''</summary>
    Friend Shared ReadOnly Property lblProceso() As String
        Get
            Return ResourceManager.GetString("lblProceso", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProcesoCierreFinalizado.
    '''</summary>
    Friend Shared ReadOnly Property lblProcesoCierreFinalizado() As String
        Get
            Return ResourceManager.GetString("lblProcesoCierreFinalizado", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProcesosNoMonitoreados.
    '''</summary>
    Friend Shared ReadOnly Property lblProcesosNoMonitoreados() As String
        Get
            Return ResourceManager.GetString("lblProcesosNoMonitoreados", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProductoServicio.
    '''</summary>
    Friend Shared ReadOnly Property lblProductoServicio() As String
        Get
            Return ResourceManager.GetString("lblProductoServicio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProgVisitasEntidad.
    '''</summary>
    Friend Shared ReadOnly Property lblProgVisitasEntidad() As String
        Get
            Return ResourceManager.GetString("lblProgVisitasEntidad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProgVisitasGeneral.
    '''</summary>
    Friend Shared ReadOnly Property lblProgVisitasGeneral() As String
        Get
            Return ResourceManager.GetString("lblProgVisitasGeneral", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPromedioActivos.
    '''</summary>
    Friend Shared ReadOnly Property lblPromedioActivos() As String
        Get
            Return ResourceManager.GetString("lblPromedioActivos", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProteccionExistente.
    '''</summary>
    Friend Shared ReadOnly Property lblProteccionExistente() As String
        Get
            Return ResourceManager.GetString("lblProteccionExistente", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProteccionOfrecida.
    '''</summary>
    Friend Shared ReadOnly Property lblProteccionOfrecida() As String
        Get
            Return ResourceManager.GetString("lblProteccionOfrecida", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProvision.
    '''</summary>
    Friend Shared ReadOnly Property lblProvision() As String
        Get
            Return ResourceManager.GetString("lblProvision", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblProvisionObligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblProvisionObligatorio() As String
        Get
            Return ResourceManager.GetString("lblProvisionObligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPruebasSustantivas.
    '''</summary>
    Friend Shared ReadOnly Property lblPruebasSustantivas() As String
        Get
            Return ResourceManager.GetString("lblPruebasSustantivas", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPUC.
    '''</summary>
    Friend Shared ReadOnly Property lblPUC() As String
        Get
            Return ResourceManager.GetString("lblPUC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPuertoobligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblPuertoobligatorio() As String
        Get
            Return ResourceManager.GetString("lblPuertoobligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblPuntaje.
    '''</summary>
    Friend Shared ReadOnly Property lblPuntaje() As String
        Get
            Return ResourceManager.GetString("lblPuntaje", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblpuntajeSeguridad.
    '''</summary>
    Friend Shared ReadOnly Property lblpuntajeSeguridad() As String
        Get
            Return ResourceManager.GetString("lblpuntajeSeguridad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRAC.
    '''</summary>
    Friend Shared ReadOnly Property lblRAC() As String
        Get
            Return ResourceManager.GetString("lblRAC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRACRI.
    '''</summary>
    Friend Shared ReadOnly Property lblRACRI() As String
        Get
            Return ResourceManager.GetString("lblRACRI", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRango.
    '''</summary>
    Friend Shared ReadOnly Property lblRango() As String
        Get
            Return ResourceManager.GetString("lblRango", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoFechaNoValido.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoFechaNoValido() As String
        Get
            Return ResourceManager.GetString("lblRangoFechaNoValido", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoPerdidaAC.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoPerdidaAC() As String
        Get
            Return ResourceManager.GetString("lblRangoPerdidaAC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoPerdidaDC.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoPerdidaDC() As String
        Get
            Return ResourceManager.GetString("lblRangoPerdidaDC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoponderacion.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoponderacion() As String
        Get
            Return ResourceManager.GetString("lblRangoponderacion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoPorcenjaeReponsabilidad.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoPorcenjaeReponsabilidad() As String
        Get
            Return ResourceManager.GetString("lblRangoPorcenjaeReponsabilidad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoporcentajeAvance.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoporcentajeAvance() As String
        Get
            Return ResourceManager.GetString("lblRangoporcentajeAvance", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRangoPorcentajeHoras.
    '''</summary>
    Friend Shared ReadOnly Property lblRangoPorcentajeHoras() As String
        Get
            Return ResourceManager.GetString("lblRangoPorcentajeHoras", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRanking.
    '''</summary>
    Friend Shared ReadOnly Property lblRanking() As String
        Get
            Return ResourceManager.GetString("lblRanking", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRankingExpoRiesgo.
    '''</summary>
    Friend Shared ReadOnly Property lblRankingExpoRiesgo() As String
        Get
            Return ResourceManager.GetString("lblRankingExpoRiesgo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRDC.
    '''</summary>
    Friend Shared ReadOnly Property lblRDC() As String
        Get
            Return ResourceManager.GetString("lblRDC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRecomendacion.
    '''</summary>
    Friend Shared ReadOnly Property lblRecomendacion() As String
        Get
            Return ResourceManager.GetString("lblRecomendacion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRecomendaciones.
    '''</summary>
    Friend Shared ReadOnly Property lblRecomendaciones() As String
        Get
            Return ResourceManager.GetString("lblRecomendaciones", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRedactado.
    '''</summary>
    Friend Shared ReadOnly Property lblRedactado() As String
        Get
            Return ResourceManager.GetString("lblRedactado", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReferencia.
    '''</summary>
    Friend Shared ReadOnly Property lblReferencia() As String
        Get
            Return ResourceManager.GetString("lblReferencia", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReferenciaObligatoria.
    '''</summary>
    Friend Shared ReadOnly Property lblReferenciaObligatoria() As String
        Get
            Return ResourceManager.GetString("lblReferenciaObligatoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblreferenciapapeltrabajo.
    '''</summary>
    Friend Shared ReadOnly Property lblreferenciapapeltrabajo() As String
        Get
            Return ResourceManager.GetString("lblreferenciapapeltrabajo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReferenciasaPapeles.
    '''</summary>
    Friend Shared ReadOnly Property lblReferenciasaPapeles() As String
        Get
            Return ResourceManager.GetString("lblReferenciasaPapeles", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRegistro.
    '''</summary>
    Friend Shared ReadOnly Property lblRegistro() As String
        Get
            Return ResourceManager.GetString("lblRegistro", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRegistroEvento.
    '''</summary>
    Friend Shared ReadOnly Property lblRegistroEvento() As String
        Get
            Return ResourceManager.GetString("lblRegistroEvento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRegistroHalazgo.
    '''</summary>
    Friend Shared ReadOnly Property lblRegistroHalazgo() As String
        Get
            Return ResourceManager.GetString("lblRegistroHalazgo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacion.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacion() As String
        Get
            Return ResourceManager.GetString("lblRelacion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacionada.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacionada() As String
        Get
            Return ResourceManager.GetString("lblRelacionada", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacionado.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacionado() As String
        Get
            Return ResourceManager.GetString("lblRelacionado", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacionAT.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacionAT() As String
        Get
            Return ResourceManager.GetString("lblRelacionAT", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacionconcategorias.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacionconcategorias() As String
        Get
            Return ResourceManager.GetString("lblRelacionconcategorias", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacionEmpresa.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacionEmpresa() As String
        Get
            Return ResourceManager.GetString("lblRelacionEmpresa", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelaciones.
    '''</summary>
    Friend Shared ReadOnly Property lblRelaciones() As String
        Get
            Return ResourceManager.GetString("lblRelaciones", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRelacionExito.
    '''</summary>
    Friend Shared ReadOnly Property lblRelacionExito() As String
        Get
            Return ResourceManager.GetString("lblRelacionExito", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReporteSAPEPorArea.
    '''</summary>
    Friend Shared ReadOnly Property lblReporteSAPEPorArea() As String
        Get
            Return ResourceManager.GetString("lblReporteSAPEPorArea", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReporteSAPEPorCategoria.
    '''</summary>
    Friend Shared ReadOnly Property lblReporteSAPEPorCategoria() As String
        Get
            Return ResourceManager.GetString("lblReporteSAPEPorCategoria", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReporteSAPEPorEscenario.
    '''</summary>
    Friend Shared ReadOnly Property lblReporteSAPEPorEscenario() As String
        Get
            Return ResourceManager.GetString("lblReporteSAPEPorEscenario", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReqArchivoPermanente.
    '''</summary>
    Friend Shared ReadOnly Property lblReqArchivoPermanente() As String
        Get
            Return ResourceManager.GetString("lblReqArchivoPermanente", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReqArchPermanente.
    '''</summary>
    Friend Shared ReadOnly Property lblReqArchPermanente() As String
        Get
            Return ResourceManager.GetString("lblReqArchPermanente", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReqArchpermanenteElegible.
    '''</summary>
    Friend Shared ReadOnly Property lblReqArchpermanenteElegible() As String
        Get
            Return ResourceManager.GetString("lblReqArchpermanenteElegible", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblReqArchpermanenteSeleccionado.
    '''</summary>
    Friend Shared ReadOnly Property lblReqArchpermanenteSeleccionado() As String
        Get
            Return ResourceManager.GetString("lblReqArchpermanenteSeleccionado", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRequerimiento.
    '''</summary>
    Friend Shared ReadOnly Property lblRequerimiento() As String
        Get
            Return ResourceManager.GetString("lblRequerimiento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRequerimientos.
    '''</summary>
    Friend Shared ReadOnly Property lblRequerimientos() As String
        Get
            Return ResourceManager.GetString("lblRequerimientos", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResAnalisisEvento.
    '''</summary>
    Friend Shared ReadOnly Property lblResAnalisisEvento() As String
        Get
            Return ResourceManager.GetString("lblResAnalisisEvento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponder.
    '''</summary>
    Friend Shared ReadOnly Property lblResponder() As String
        Get
            Return ResourceManager.GetString("lblResponder", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponderCuestionario.
    '''</summary>
    Friend Shared ReadOnly Property lblResponderCuestionario() As String
        Get
            Return ResourceManager.GetString("lblResponderCuestionario", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponderGuia.
    '''</summary>
    Friend Shared ReadOnly Property lblResponderGuia() As String
        Get
            Return ResourceManager.GetString("lblResponderGuia", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRespondida.
    '''</summary>
    Friend Shared ReadOnly Property lblRespondida() As String
        Get
            Return ResourceManager.GetString("lblRespondida", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRespondido.
    '''</summary>
    Friend Shared ReadOnly Property lblRespondido() As String
        Get
            Return ResourceManager.GetString("lblRespondido", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponsabilidad.
    '''</summary>
    Friend Shared ReadOnly Property lblResponsabilidad() As String
        Get
            Return ResourceManager.GetString("lblResponsabilidad", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponsabilidad1.
    '''</summary>
    Friend Shared ReadOnly Property lblResponsabilidad1() As String
        Get
            Return ResourceManager.GetString("lblResponsabilidad1", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponsable.
    '''</summary>
    Friend Shared ReadOnly Property lblResponsable() As String
        Get
            Return ResourceManager.GetString("lblResponsable", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResponsables.
    '''</summary>
    Friend Shared ReadOnly Property lblResponsables() As String
        Get
            Return ResourceManager.GetString("lblResponsables", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRespuesta.
    '''</summary>
    Friend Shared ReadOnly Property lblRespuesta() As String
        Get
            Return ResourceManager.GetString("lblRespuesta", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRespuestaGridView.
    '''</summary>
    Friend Shared ReadOnly Property lblRespuestaGridView() As String
        Get
            Return ResourceManager.GetString("lblRespuestaGridView", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRespuestas.
    '''</summary>
    Friend Shared ReadOnly Property lblRespuestas() As String
        Get
            Return ResourceManager.GetString("lblRespuestas", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblresulprioporTrabajoyEmpresa.
    '''</summary>
    Friend Shared ReadOnly Property lblresulprioporTrabajoyEmpresa() As String
        Get
            Return ResourceManager.GetString("lblresulprioporTrabajoyEmpresa", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblResultadosValidacionobligatorio.
    '''</summary>
    Friend Shared ReadOnly Property lblResultadosValidacionobligatorio() As String
        Get
            Return ResourceManager.GetString("lblResultadosValidacionobligatorio", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblresultprioporEmpresaytrabajo.
    '''</summary>
    Friend Shared ReadOnly Property lblresultprioporEmpresaytrabajo() As String
        Get
            Return ResourceManager.GetString("lblresultprioporEmpresaytrabajo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRevisadoCon.
    '''</summary>
    Friend Shared ReadOnly Property lblRevisadoCon() As String
        Get
            Return ResourceManager.GetString("lblRevisadoCon", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRevisadopor.
    '''</summary>
    Friend Shared ReadOnly Property lblRevisadopor() As String
        Get
            Return ResourceManager.GetString("lblRevisadopor", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRI.
    '''</summary>
    Friend Shared ReadOnly Property lblRI() As String
        Get
            Return ResourceManager.GetString("lblRI", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRiesgoDControles.
    '''</summary>
    Friend Shared ReadOnly Property lblRiesgoDControles() As String
        Get
            Return ResourceManager.GetString("lblRiesgoDControles", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRiesgoResidual.
    '''</summary>
    Friend Shared ReadOnly Property lblRiesgoResidual() As String
        Get
            Return ResourceManager.GetString("lblRiesgoResidual", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRiesgoxFactor.
    '''</summary>
    Friend Shared ReadOnly Property lblRiesgoxFactor() As String
        Get
            Return ResourceManager.GetString("lblRiesgoxFactor", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRR.
    '''</summary>
    Friend Shared ReadOnly Property lblRR() As String
        Get
            Return ResourceManager.GetString("lblRR", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRRDC.
    '''</summary>
    Friend Shared ReadOnly Property lblRRDC() As String
        Get
            Return ResourceManager.GetString("lblRRDC", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRRMonitoreo.
    '''</summary>
    Friend Shared ReadOnly Property lblRRMonitoreo() As String
        Get
            Return ResourceManager.GetString("lblRRMonitoreo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRRPorcentaje.
    '''</summary>
    Friend Shared ReadOnly Property lblRRPorcentaje() As String
        Get
            Return ResourceManager.GetString("lblRRPorcentaje", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblRtasMont.
    '''</summary>
    Friend Shared ReadOnly Property lblRtasMont() As String
        Get
            Return ResourceManager.GetString("lblRtasMont", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSaldoProvision.
    '''</summary>
    Friend Shared ReadOnly Property lblSaldoProvision() As String
        Get
            Return ResourceManager.GetString("lblSaldoProvision", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSector.
    '''</summary>
    Friend Shared ReadOnly Property lblSector() As String
        Get
            Return ResourceManager.GetString("lblSector", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSegAintAuditada.
    '''</summary>
    Friend Shared ReadOnly Property lblSegAintAuditada() As String
        Get
            Return ResourceManager.GetString("lblSegAintAuditada", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSegAterceroAuditada.
    '''</summary>
    Friend Shared ReadOnly Property lblSegAterceroAuditada() As String
        Get
            Return ResourceManager.GetString("lblSegAterceroAuditada", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSegExpoRiesgo.
    '''</summary>
    Friend Shared ReadOnly Property lblSegExpoRiesgo() As String
        Get
            Return ResourceManager.GetString("lblSegExpoRiesgo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSegmento.
    '''</summary>
    Friend Shared ReadOnly Property lblSegmento() As String
        Get
            Return ResourceManager.GetString("lblSegmento", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSegNivel.
    '''</summary>
    Friend Shared ReadOnly Property lblSegNivel() As String
        Get
            Return ResourceManager.GetString("lblSegNivel", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSegplanmejoraAuditada.
    '''</summary>
    Friend Shared ReadOnly Property lblSegplanmejoraAuditada() As String
        Get
            Return ResourceManager.GetString("lblSegplanmejoraAuditada", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSeguimientoAud.
    '''</summary>
    Friend Shared ReadOnly Property lblSeguimientoAud() As String
        Get
            Return ResourceManager.GetString("lblSeguimientoAud", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSeguimientoMejora.
    '''</summary>
    Friend Shared ReadOnly Property lblSeguimientoMejora() As String
        Get
            Return ResourceManager.GetString("lblSeguimientoMejora", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblsegunExpoRiesgo.
    '''</summary>
    Friend Shared ReadOnly Property lblsegunExpoRiesgo() As String
        Get
            Return ResourceManager.GetString("lblsegunExpoRiesgo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblsegunNivSeg.
    '''</summary>
    Friend Shared ReadOnly Property lblsegunNivSeg() As String
        Get
            Return ResourceManager.GetString("lblsegunNivSeg", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena adaptada con el nombre lblSelCriterio.
    '''</summary>
    Friend Shared ReadOnly Property lblSelCriterio() As String
        Get
            Return ResourceManager.GetString("lblSelCriterio", resourceCulture)
        End Get
    End Property

End Class


End Namespace
