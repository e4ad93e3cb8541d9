Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Threats within a study, covering evaluation, control effects, cost analysis, monitoring and
    ''' lookups. Typed reads return DsEstudioAmenaza, reports return untyped DataSet objects, and
    ''' most writes take the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoEstudioAmenaza

        ''' <summary>
        ''' Saves a whole dataset and returns an Integer. InsertarAmenaza takes a single row
        ''' instead.
        ''' </summary>
        Function GuardarEstudioAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza, ByVal db As IDataBase) As Integer
        Function ConsultarEstudioAmenazaPoridEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ReporteEstudioAmenazaPoridEstudio(ByVal idEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' A ConDb twin below has the same key but reads through the caller's IDataBase.
        ''' </summary>
        Function ConsultarEstudioAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function InsertarAmenaza(ByVal fila As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Counts an id within one study on the caller's IDataBase, so a caller can check before
        ''' inserting on that same object.
        ''' </summary>
        Function ContarAmenazaEnEstudioAmenazaPorEstudio(ByVal id As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Deletes by passing the full typed row rather than an id.
        ''' </summary>
        Sub EliminarAmenaza(ByVal amenaza As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow, ByVal db As IDataBase)
        Function ConsultarAmenazasAndRiesgoInherentePorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ActualizarEstudioAmenazaConAmenazasSeleccionadas(ByVal amenaza As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow, ByVal db As IDataBase) As Integer
        Function ConsultarEstudioAmenazaPoridEstudioAmenazaConDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarEstudioAmenazaPoridEstudioAndIdAmenaza(ByVal idEstudio As Integer, ByVal idAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasPorIdEstudioQuePasanACuatro(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Writes a Boolean control flag for one study threat.
        ''' </summary>
        Sub ActualizarHayControl(ByVal idEstudioAmenaza As Integer, ByVal tieneControl As Boolean, ByVal db As IDataBase)
        ''' <summary>
        ''' Takes a row from DsEvaluacionProteccionOfrecida, a different dataset type, and returns
        ''' Object, so callers must convert the result.
        ''' </summary>
        Function ActualizarProteccionExistenteAndRiesgoResidualEstudioAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEvaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecidaRow, ByVal db As IDataBase) As Object
        Function ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgo(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgoyCombinadoConRIyPE(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasConPEMayorDeUnoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' The two Integer values, inherent risk and protection, pick one cell. Only threats of the
        ''' given study category in that cell come back.
        ''' </summary>
        Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarValorProteccionAmenazaPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function CargarEvaluacionAmenazaDespuesDeControlesPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Saves the evaluation after controls from a whole dataset on the caller's IDataBase.
        ''' </summary>
        Sub GuardarEvaluacionAmenazaDDControles(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza, ByVal db As IDataBase)
        Function ConsultarComparacionFrecuenciaYRangoAntesYDespuesControles(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarComparacionRiesgoAntesYDespuesControles(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarDatosAnalisisAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarEstudioAmenazaPoridEstudioReporte(ByVal idEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' The cost total is a Decimal written for one study threat.
        ''' </summary>
        Sub ActualizarCostoTotalControlesEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal costoTotalControles As Decimal, ByVal db As IDataBase)
        ''' <summary>
        ''' Takes neither an id nor an IDataBase, only the dataset, so it cannot share the caller's
        ''' database object.
        ''' </summary>
        Sub GuardarDatosAnalisisCostoBeneficioDeAmenaza(ByVal datosAnalisis As LogicaNegocio.DsEstudioAmenaza)
        Function ConsultarAmenazasParaRealizarAnalisisCostoEfectividad(ByVal idEstudio As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Returns a DsEstudioAmenazaControl, unlike the typed reads around it.
        ''' </summary>
        Function ConsultarAmenazasParaReporteAnalisisCostoEfectividad(ByVal idEstudio As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioAmenazaControl
        ''' <summary>
        ''' The reduction is an Integer written on the caller's IDataBase.
        ''' </summary>
        Sub ActualizarReduccionAmenaza(ByVal idEstudioAmenaza As Integer, ByVal reduccionAmenaza As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' The four monitoring groupings (area, office, category, scenario) are each keyed by their
        ''' own study-level id. The same four keys drive the cell queries that follow.
        ''' </summary>
        Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorArea(ByVal idEstudioArea As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorOficina(ByVal idEstudioOficina As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorCategoriaRiesgo(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarSAPEMonitoreoAmenazasAgrupadoPorEscenario(ByVal idEstudioEscenario As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Same two cell values as the non-monitoring cell query, applied to an area grouping.
        ''' </summary>
        Function ConsultarAmenazasDeAreaPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioArea As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasDeOficinaPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioOficina As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasDeEscenarioPorCeldaSemaforoSAPEMonitoreo(ByVal idEstudioEscenario As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Averages for area, category and scenario are here. The office average is declared
        ''' further down.
        ''' </summary>
        Function ConsultarPromedioPEMonitoreoPorArea(ByVal idEstudioArea As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarPromedioPEMonitoreoPorCategoriaRiesgo(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarPromedioPEMonitoreoPorEscenario(ByVal idEstudioEscenario As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ObtenerPEdeEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Saves monitoring values from a dataset without an IDataBase. The audit counterpart
        ''' further down follows the same shape.
        ''' </summary>
        Sub GuardarPEyRRDeMonitoreoDeAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza)
        Function ConsultarAmenazasDeMonitoreoConPEMayorDeUnoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarValorProteccionAmenazaEnMonitoreo(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Takes a range id and a level id within a study and returns a dataset rather than an
        ''' Integer count.
        ''' </summary>
        Function ConsultarNumeroAmenazasPorRangoYNivel(ByVal idEstudio As Integer, ByVal idRango As Integer, ByVal idNivel As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Keyed by plan id, with no study id.
        ''' </summary>
        Function ConsultarAmenazasQueRequierenDefinicionImpacto(ByVal idPlanMejoramientoGeneral As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Takes both study and plan ids. A same-named member on the control interface takes
        ''' different arguments and returns a DataSet.
        ''' </summary>
        Function ConsultarAmenazasSinControles(ByVal idEstudio As Integer, ByVal idPlanMejoramientoGeneral As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarEstudioAmenazaSinControl(ByVal idEstudio As Integer) As System.Data.DataSet
        Function ReporteAmenazasPorRiesgoCritico(ByVal idEstudio As Integer) As System.Data.DataSet
        Function ReporteAmenazaSegmento(ByVal idEstudio As Integer) As System.Data.DataSet
        Function ConsultarPromedioPEMonitoreoPorOficina(ByVal idEstudioOficina As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarSiAmenazaTieneControl(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Sets the user of one study threat without an IDataBase.
        ''' </summary>
        Sub ActualizarUsuarioDeEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idUsuario As Integer)
        Function ConsultarAmenazasParaAnalisisCostoBeneficio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasParaReporteGraficaAnalisiCostoBeneficio(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarCostoControlesAndValorActivosPorAmenaza(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Both deletes take only the study threat id and the caller's IDataBase. The second's name
        ''' also covers the TieneControl field.
        ''' </summary>
        Sub EliminarValoresDePEyRRPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase)
        Sub EliminarValoresDePEyRRAndTieneControlPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase)
        Function ObtenerPEdeEstudioAmenazaParaAuditoriaCumplControles(ByVal idEstudioAmenaza As Integer) As LogicaNegocio.DsEstudioAmenaza
        Sub GuardarPEyRRDeAuditoriaCumplControlesDeAmenaza(ByVal estudioAmenaza As LogicaNegocio.DsEstudioAmenaza)
        ''' <summary>
        ''' Color and text lookups return untyped DataSet objects. The first two are scoped by
        ''' company, and the two compliance lookups take no company id.
        ''' </summary>
        Function ConsultarColoryTextoRiesgoInherente(ByVal idriesgoInherente As Integer, ByVal idEmpresa As Integer) As System.Data.DataSet
        Function ConsultarColoryTextoValorProteccionyRiesgoResidual(ByVal idValorProteccion As Integer, ByVal idEmpresa As Integer) As System.Data.DataSet
        Function ConsultarColorYTextoCumplimientoControles(ByVal idValorProteccion As Integer) As System.Data.DataSet
        Function ConsultarColorYTextoCumplimientoControlesporIdRiesgoResidual(ByVal idRiesgoResidual As Integer) As System.Data.DataSet
        ''' <summary>
        ''' This lookup and the six after it each return an untyped DataSet for a single study
        ''' threat id.
        ''' </summary>
        Function ConsultarActivoEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet
        Function ConsultarAreaEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet
        Function ConsultarEscenarioEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet
        Function ConsultarSegmentoEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet
        Function ConsultarVulnerabilidadEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet
        Function ConsultarAgenteEnEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet
        Function ConsultarEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As System.Data.DataSet

    End Interface
End Namespace
