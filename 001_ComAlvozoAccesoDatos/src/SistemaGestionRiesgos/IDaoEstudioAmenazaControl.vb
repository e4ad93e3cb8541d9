Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Controls applied to study threats. It offers reports, per-scope Integer protection and risk
    ''' values, existence checks, relation writes and cost and contribution updates. Reports mostly
    ''' return untyped DataSet objects, typed reads return DsEstudioAmenazaControl, and writes take
    ''' the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoEstudioAmenazaControl

        Function ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteListaControlesEstudio(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteListaControlesEscenario(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteListaControlesPorAreaOrganizacional(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteListaControlesPorCategoriaRiesgo(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteControlesQueSatisfacenObjetivosDeControl(ByVal IdEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Report members here come in summary and Detalle pairs per grouping, each pair taking
        ''' only the study id.
        ''' </summary>
        Function ReporteResumenPEyRRAreasAgrupadasPorEscenarios(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteResumenPEyRRAreasAgrupadasPorEscenariosDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Overloaded: the two-argument form takes study and scenario, and the three-argument form
        ''' adds an area id.
        ''' </summary>
        Function ObtenerValorProteccion(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As Integer
        Function ObtenerValorProteccion(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal IdArea As Integer) As Integer
        ''' <summary>
        ''' The two-argument overload takes a category id. The three-argument overload declared
        ''' below puts a scenario id second and the category third.
        ''' </summary>
        Function ObtenerValorProteccionCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As Integer
        Function ReporteResumenPEyRREscenariosAgrupadosPorCategorias(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ObtenerValorProteccionCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal IdCategoriaRiesgo As Integer) As Integer
        Function ReporteResumenPEyRREscenariosAgrupadosPorCategoriasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteResumenPEyRRCategoriasAgrupadosPorEscenarios(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ObtenerValorProteccionEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As Integer
        Function ReporteResumenPEyRRCategoriasAgrupadosPorEscenariosDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Study, scenario and category ids, all Integer, in that order.
        ''' </summary>
        Function ObtenerValorProteccionCategoriaRiesgoEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal IdCategoriaRiesgo As Integer) As Integer
        Function ObtenerValorProteccionArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As Integer
        Function ReporteResumenPEyRREscenariosAgrupadosPorAreas(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ObtenerValorProteccionAreaEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idArea As Integer) As Integer
        Function ReporteResumenPEyRREscenariosAgrupadosPorAreasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' In this two-argument overload the second parameter is a category id. In the
        ''' three-argument overload further down it is an area id followed by the category, so the
        ''' same position means different things.
        ''' </summary>
        Function ObtenerValorProteccionCategoriaRiesgoArea(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As Integer
        Function ReporteResumenPEyRRAreasAgrupadasPorCategorias(ByVal IdEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Its parameters are study, area and category ids.
        ''' </summary>
        Function ObtenerValorProteccionCategoriaRiesgoEscenarioArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal IdCategoriaRiesgo As Integer) As Integer
        Function ReporteResumenPEyRRAreasAgrupadasPorCategoriasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ObtenerValorProteccionAreaCategoria(ByVal idEstudio As Integer, ByVal idArea As Integer) As Integer
        Function ReporteResumenPEyRRCategoriasAgrupadosPorAreas(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ObtenerValorProteccionCategoriaRiesgoArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal IdCategoriaRiesgo As Integer) As Integer
        Function ReporteResumenPEyRRCategoriasAgrupadosPorAreasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteEstadisticaConstrolesPorClaseEstudio(ByVal IdEstudio As Integer) As System.Data.DataSet
        Function ReporteEstadisticaConstrolesPorTipoEstudio(ByVal IdEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Returns a DataTable rather than a DataSet. The two Integer cell values come before the
        ''' scenario and study ids.
        ''' </summary>
        Function ConsultaAmenazasPorEscenarioRiesgoProteccion(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEscenario As Integer, ByVal IdEstudio As Integer) As System.Data.DataTable
        ''' <summary>
        ''' The optional scenario filter is a String, so callers pass the id as text or omit it to
        ''' get the declared default.
        ''' </summary>
        Function ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario(ByVal IdEstudio As Integer, Optional ByVal idEscenario As String = "") As System.Data.DataSet
        ''' <summary>
        ''' Returns a DataTable keyed by the cell values and a study-area id, with no study id
        ''' parameter.
        ''' </summary>
        Function ConsultaAmenazasPorAreaRiesgoProteccion(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal IdEstudioArea As Integer) As System.Data.DataTable
        Function ReporteProteccionExistenteYRiesgoResidualSAPEPorArea(ByVal IdEstudio As Integer, Optional ByVal IdArea As String = "") As System.Data.DataSet
        ''' <summary>
        ''' Two optional String filters, category and study category, can be given independently.
        ''' </summary>
        Function ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria(ByVal IdEstudio As Integer, Optional ByVal idCategoria As String = "", Optional ByVal idEstudioCategoria As String = "") As System.Data.DataSet
        Function ObtenerValorProteccionEscenarioObjetivo(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As Integer
        ''' <summary>
        ''' Takes only the study id and returns an untyped DataSet.
        ''' </summary>
        Function ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource(ByVal IdEstudio As Integer) As DataSet
        Function ReporteEstadisticasPorTipoControlEscenario(ByVal IdEstudio As Integer) As DataSet
        Function ReporteEstadisticasPorClaseDeControlEscenario(ByVal IdEstudio As Integer) As DataSet
        Function ReporteEstadisticasPorClaseDeControlArea(ByVal IdEstudio As Integer) As DataSet
        Function ReporteEstadisticasPorTipoControlArea(ByVal IdEstudio As Integer) As DataSet
        Function ReporteEstadisticasPorClaseDeControlRiesgo(ByVal IdEstudio As Integer) As DataSet
        Function ReporteEstadisticasPorTipoDeControlRiesgo(ByVal IdEstudio As Integer) As DataSet
        ''' <summary>
        ''' Keyed by plan id, as is the tracking-by-state report further down.
        ''' </summary>
        Function ReportePlaneacionDelSeguimiento(ByVal idPlanMejoramientogeneral As Integer) As DataSet
        ''' <summary>
        ''' The agent and segment members return Integer values for before and after controls.
        ''' ObtenerDescripcionRiesgoInherente turns a value into a String for one company.
        ''' </summary>
        Function ObtenerValorRiesgoInherenteAgente(ByVal idEstudio As Integer, ByVal idAgente As Integer) As Integer
        Function ObtenerDescripcionRiesgoInherente(ByVal valor As Integer, ByVal idEmpresa As Integer) As String
        Function ObtenerValorRiesgoDespuesControlesAgente(ByVal idEstudio As Integer, ByVal idAgente As Integer) As Integer
        Function ReporteEvaluacionAmenazasPorAgente(ByVal IdEstudio As Integer) As DataSet
        Function ObtenerValorRiesgoInherenteSegmento(ByVal idEstudio As Integer, ByVal idSegmento As Integer) As Integer
        Function ObtenerValorRiesgoDespuesControlesSegmento(ByVal idEstudio As Integer, ByVal idSegmento As Integer) As Integer
        Function ReporteEvaluacionAmenazasPorSegmento(ByVal IdEstudio As Integer) As DataSet
        Function ReporteResumenEvaluacionAmenazasPorAgenteYSegmento(ByVal IdEstudio As Integer) As DataSet
        Function ReporteSeguimientoAccionesTratamientoPorEstado(ByVal idPlanMejoramientoGeneral As Integer) As DataSet
        Function ReporteControlesAutomaticosEjecutadosPorAreasOrganizacionales(ByVal idEstudio As Integer) As DataSet
        Function ReporteControlesManualesEjecutadosPorAreasOrganizacionales(ByVal idEstudio As Integer) As DataSet
        Function ReporteAsignacionResponsabilidadesPorEjecucionYSupervisionControles(ByVal idEstudio As Integer) As DataSet
        ''' <summary>
        ''' This check and the three after it read through the caller's IDataBase, so they can run
        ''' between writes on that object.
        ''' </summary>
        Function ConsultarExistenciaDeControlesPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        Function ConsultarControlesDeAmenazaPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Function ConsultarExistenciaDeControlesPorAmenazaParaActualizarEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        Function ConsultarExistenciaDeRelacionEntreEstudioAmenazaAndAmenazaControl(ByVal idEstudioAmenaza As Integer, ByVal idAmenazaControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        ''' <summary>
        ''' Reads one relation's total cost by its own link id.
        ''' </summary>
        Function ConsultarCostoTotalDeControl(ByVal idEstudioAmenazaControl As Integer) As DsEstudioAmenazaControl
        Function ConsultarControlesSeleccionadosPorAmenazaAnalisisCostoBeneficio(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Function ConsultarExistenciaAmenazaEnEstudioAmenazaControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        ''' <summary>
        ''' Both members take only the threat id and the caller's IDataBase. One deletes the
        ''' threat's relations and the other updates them in place.
        ''' </summary>
        Sub EliminarRelacionesDeAmenazaConControles(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase)
        Sub ActulizarRelacionesDeAmenazaConControlesEnFalso(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' Company-wide control search for one study threat, narrowed by a description String or,
        ''' in the next member, an Integer control id.
        ''' </summary>
        Function ConsultarControlesDeEmpresaAndEstudioAmenazaBusquedaPorDescripcion(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal descripcionControl As String) As DsEstudioAmenazaControl
        Function ConsultarControlesDeEmpresaAndEstudioAmenazaBusquedaPorIdControl(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal idControl As Integer) As DsEstudioAmenazaControl
        ''' <summary>
        ''' Returns an untyped DataSet filtered by company, study, scenario and study-scenario ids.
        ''' </summary>
        Function ConsultarAmenazasSinControles(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer) As System.Data.DataSet
        Function EscenariosSinAmenazas(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As System.Data.DataSet
        ''' <summary>
        ''' The optional threat filter is a String.
        ''' </summary>
        Function ResultadoProteccionExistenteYRiesgoResidualparaAmenazaenHallazgos(ByVal IdEstudio As Integer, Optional ByVal IdAmenaza As String = "") As System.Data.DataSet
        Function AmenazaParaAsignarControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Here the control id is a String, alongside a description String.
        ''' </summary>
        Function ControlesPorAmenaza(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal idControl As String, ByVal descripcionControl As String) As System.Data.DataSet
        ''' <summary>
        ''' Saves one typed row and returns an Integer. The delete below takes the relation's own
        ''' id.
        ''' </summary>
        Function GuardarRelacionEstudioAmenazaControl(ByVal filaEstudioAmenazaControl As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow, ByVal db As IDataBase) As Integer
        Sub EliminarRelacionEstudioAmenazaControl(ByVal idEstudioAmenazaControl As Integer, ByVal db As IDataBase)
        Function ConsultarEstudioAmenazaControlPorIdEstudioControl(ByVal idEstudioControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        Function ConsultarControlesDeEmpresaAndEstudioAmenaza(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Function ConsultarEstudioAmenazaControlPorIdEstudioAmenazaAndIdAmenazaControlconDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        Function ConsultarEstudioAmenazaControlPorIdEstudioAmenazaConDb(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        Function ConsultarEstudioAmenazaControlConIdEstudioAmenazaControlConDb(ByVal idEstudioAmenazaControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        ''' <summary>
        ''' Looks for other relations of one control within a study on the caller's IDataBase.
        ''' </summary>
        Function ConsultarOtrasRelacionesDelControlConOtrasAmenazas(ByVal idEstudio As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        Function ConsultarControlesSeleccionadosPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl
        ''' <summary>
        ''' Saves a whole DsEstudioAmenazaControl and returns Object, so callers must convert the
        ''' result.
        ''' </summary>
        Function GuardarCostosControl(ByVal costosControl As DsEstudioAmenazaControl, ByVal db As IDataBase) As Object
        ''' <summary>
        ''' The two reads here take a threat id without an IDataBase.
        ''' ActualizarAporteAndReduccionControl then writes one typed row on the caller's IDataBase.
        ''' </summary>
        Function ConsultarControlesParaCalcularAporteControlPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Function ConsultarSumatoriaDeEfectividadControlPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Sub ActualizarAporteAndReduccionControl(ByVal aporteReduccionControl As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow, ByVal db As IDataBase)
        ''' <summary>
        ''' Returns Object rather than an Integer, so callers must convert the total.
        ''' </summary>
        Function ConsultarTotalAmenazasPorControl(ByVal idControl As Integer, ByVal db As IDataBase) As Object
        Function ConsultarAmenazasAsociadasAlControl(ByVal idControl As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaControl
        ''' <summary>
        ''' Returns a DsGuiaAutoaseguramientoControl for one study area.
        ''' </summary>
        Function ConsultarAmenazasYControlesParaGuia(ByVal idEstudioArea As Integer, ByVal db As IDataBase) As DsGuiaAutoaseguramientoControl
        ''' <summary>
        ''' Writes the selection state from one typed row on the caller's IDataBase.
        ''' </summary>
        Sub ActualizarSeleccionDeControlesPorAmenaza(ByVal seleccionControl As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow, ByVal db As IDataBase)
        ''' <summary>
        ''' Takes only the study id and returns an untyped DataSet.
        ''' </summary>
        Function ReporteIdentificacionControlesPorAmenaza(ByVal IdEstudio As Integer) As DataSet

    End Interface
End Namespace
