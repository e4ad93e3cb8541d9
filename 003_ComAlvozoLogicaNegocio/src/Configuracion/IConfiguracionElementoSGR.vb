' Declares the business operations for configuring the risk-evaluation elements as Consultar,
' Cargar, Guardar, Eliminar and Buscar calls over typed datasets, one group per entity. An edit
' usually lists rows with a Consultar call scoped by company, loads one record by id with Cargar,
' and passes the edited dataset back to the matching Guardar. Parameter tables such as
' probability, impact, control classes and monitoring states are saved in batches that take
' several datasets in one call. Relation members link categories to threats, scenarios to
' objectives and threats to controls.
Imports Spring.Context

Namespace Configuracion
    ''' <summary>
    ''' Contiene métodos del módulo de configuración que hacen parte del proceso de Evaluacion de Factores del Riesgo
    ''' </summary>
    ''' <remarks>
    ''' Opcion de menu Elementos del SGR del módulo de configuración de la aplicación
    ''' </remarks>
    Public Interface IConfiguracionElementoSGR

#Region "Configuracion de parametros de probabilidad e impacto"

        ''' <summary>
        ''' Returns an untyped DataSet, unlike most queries here, so callers read tables and columns
        ''' by name; ranges are filtered by both company and impact type.
        ''' </summary>
        Function ConsultarRangos(ByVal IdEmpresa As Integer, ByVal idTipoImpacto As Integer) As DataSet
        Sub GuardarRango(ByVal rango As DsRangoPerdida)
        Function CargarRango(ByVal IdRango As Integer) As DsRangoPerdida
        Sub EliminarRango(ByVal IdRango As Integer)
        ''' <summary>
        ''' ConsultarFrecuenciaAmenaza and ConsultarFactorI also return an untyped DataSet, while
        ''' CargarFrecuenciaAmenaza and CargarFactorI return the typed dataset that
        ''' GuardarFrecuenciaAmenaza and GuardarFactorI accept.
        ''' </summary>
        Overloads Function ConsultarFrecuenciaAmenaza(ByVal IdEmpresa As Integer) As DataSet
        Function CargarFrecuenciaAmenaza(ByVal IdFrecuencia As Integer) As DsFrecuenciaOcurrencia

        Function ConsultarFactorI(ByVal IdEmpresa As Integer) As DataSet
        Sub GuardarFactorI(ByVal factorI As DsFactorImpactado)
        Function CargarFactorI(ByVal IdFactorI As Integer) As DsFactorImpactado
        Sub EliminarFactorI(ByVal IdFactorI As Integer)

        ''' <summary>
        ''' Takes the DsFrecuenciaOcurrencia type that CargarFrecuenciaAmenaza returns, so a loaded
        ''' record can be edited and passed back unchanged in type.
        ''' </summary>
        Sub GuardarFrecuenciaAmenaza(ByVal frecuenciaA As DsFrecuenciaOcurrencia)

        ''' <summary>
        ''' The parameter order is company, probability, impact, while the name lists impact first;
        ''' both values are Integer, so swapped arguments compile and run the query with the values
        ''' reversed.
        ''' </summary>
        Function ConsultarRiesgoInherentePorValorImpactoAndValorProbabilidad( _
                   ByVal idEmpresa As Integer, _
                   ByVal valorProbabilidad As Integer, _
                   ByVal valorImpacto As Integer) As DsRiesgoInherente

#End Region


#Region "Amenazas"

        Overloads Function ConsultarAmenazas(ByVal IdEmpresa As Integer) As DsAmenaza
        ''' <summary>
        ''' Deleting a threat, a control, a control objective or a category needs the acting user
        ''' id, whereas deletes such as EliminarRango, EliminarActivo, EliminarAgente or
        ''' EliminarEscenario take only the record id.
        ''' </summary>
        Sub EliminarAmenaza(ByVal IdAmenaza As Integer, ByVal idUsuario As Integer)
        Function BuscarAmenazaPorIdentificador(ByVal idAmenaza As Integer, ByVal idEmpresa As Integer) As DsAmenaza
        Function BuscarAmenazaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsAmenaza

#End Region

#Region "Controles"

        ''' <summary>
        ''' Takes a control id even though the name is plural, and returns the same DsControl type
        ''' as ConsultarControlPorIdControl; the per-company list is ConsultarControlesPorEmpresa.
        ''' </summary>
        Overloads Function ConsultarControles(ByVal IdControl As Integer) As DsControl
        Overloads Function ConsultarControlesPorEmpresa(ByVal IdEmpresa As Integer) As DsControl
        Function BuscarControlPorIdentificador(ByVal idControl As Integer, ByVal idEmpresa As Integer) As DsControl
        Function BuscarControlPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionControl As String) As DsControl
        ''' <summary>
        ''' Has no As clause and this file does not set Option Strict, so its declared return type
        ''' is Object; GuardarObjetivoControl and GuardarAgente are declared the same way, and
        ''' callers must cast any result themselves.
        ''' </summary>
        Function GuardarControl(ByVal control As DsControl)
        Sub EliminarControl(ByVal idControl As Integer, ByVal idUsuario As Integer)

#End Region

#Region "Amenaza"

        Function CargarAmenaza(ByVal idAmenaza As Integer) As DsAmenaza
        Sub GuardarAmenaza(ByVal amenaza As DsAmenaza)

#End Region

#Region "Objetivos Control"
        ''' <summary>
        ''' Classes, effectiveness and objectives are read per company, but ConsultarTipoControl
        ''' takes no filter; ConsultarClaseControl and ConsultarEfectividad return the two dataset
        ''' types that GuardarParametrizacionControles saves together.
        ''' </summary>
        Function ConsultarObjetivosControlPorEmpresa(ByVal IdEmpresa As Integer) As DsObjetivoControl
        Function ConsultarClaseControl(ByVal idEmpresa As Integer) As DsClaseControl
        Function ConsultarEfectividad(ByVal idEmpresa As Integer) As DsEfectividadControl
        Function ConsultarTipoControl() As DsTipoControl
        ''' <summary>
        ''' The id lookup takes no company id, and the description search is keyed by an objective
        ''' id rather than a company id, unlike the other Buscar pairs in this contract.
        ''' </summary>
        Function BuscarObjetivoControlPorIdentificador(ByVal idObjetivo As Integer) As DsObjetivoControl
        Function BuscarObjetivoControlPorDescripcion(ByVal idObjetivo As Integer, ByVal descripcionObjetivo As String) As DsObjetivoControl

        Function GuardarObjetivoControl(ByVal objetivo As DsObjetivoControl)
        Sub EliminarObjetivoControl(ByVal IdObjetivo As Integer, ByVal idUsuario As Integer)
#End Region

#Region "Activos Impactados"

        Function ConsultarActivos(ByVal idEmpresa As Integer) As DsActivoImpactado
        Sub EliminarActivo(ByVal idActivo As Integer)
        Function BuscarActivoPorIdentificador(ByVal idActivo As Integer, ByVal idEmpresa As Integer) As DsActivoImpactado
        Function BuscarActivoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsActivoImpactado
        Function CargarActivo(ByVal idActivo As Integer) As DsActivoImpactado
        Sub GuardarActivo(ByVal activo As DsActivoImpactado)

#End Region

#Region "Agentes generadores"

        Function ConsultarAgentes(ByVal idEmpresa As Integer) As DsAgenteGenerador
        Sub EliminarAgente(ByVal idAgente As Integer)
        Function BuscarAgentePorIdentificador(ByVal idAgente As Integer, ByVal idEmpresa As Integer) As DsAgenteGenerador
        Function BuscarAgentePorNombre(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsAgenteGenerador
#End Region

#Region "Categorias"

        Function ConsultarCategorias(ByVal IdEmpresa As Integer) As DsCategoriaRiesgo
        Sub EliminarCategoria(ByVal IdCategoria As Integer, ByVal idUsuario As Integer)
        Function BuscarCategoriaPorIdentificador(ByVal idCategoria As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        Function BuscarCategoriaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsCategoriaRiesgo
        ''' <summary>
        ''' CargarAgente and GuardarAgente sit in the Categorias region but work on
        ''' DsAgenteGenerador, the type that ConsultarAgentes and the agent searches return.
        ''' </summary>
        Function CargarAgente(ByVal idAgente As Integer) As DsAgenteGenerador

        Function GuardarAgente(ByVal agente As DsAgenteGenerador)
#End Region

#Region "Segmentos"

        ''' <summary>
        ''' Segments are listed per agent id, not per company; CargarNombreAgentePorIdSegmento goes
        ''' the other way and returns a DsAgenteGenerador for a segment id.
        ''' </summary>
        Function ConsultarSegmentos(ByVal idAgente As Integer) As DsSegmento
        Sub EliminarSegmento(ByVal IdSegmento As Integer)
        Function CargarSegmento(ByVal idSegmento As Integer) As DsSegmento
        Sub GuardarSegmento(ByVal segmento As DsSegmento)
#End Region

        Function CargarCategoria(ByVal idCategoria As Integer) As DsCategoriaRiesgo
        Overloads Function GuardarCategoria(ByVal categoria As DsCategoriaRiesgo) As Integer

#Region "Modelos de riesgo"

        Overloads Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo

#End Region

#Region "Escenario-Configuracion"

        ''' <summary>
        ''' Scenarios are filtered by type as well as company; the per-process variant adds a study
        ''' id, and both the id and description searches also require the scenario type.
        ''' </summary>
        Overloads Function ConsultarEscenarios(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer) As DsEscenario
        Function ConsultarEscenariosPorProceso(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer, ByVal idEstudio As Integer) As DsEscenario

        Sub EliminarEscenario(ByVal IdEscenario As Integer)
        Function BuscarEscenarioPorIdentificador(ByVal idEscenario As Integer, ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenario
        Function BuscarEscenarioPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String, ByVal idTipoEscenario As Integer) As DsEscenario
        Function CargarEscenario(ByVal idEscenario As Integer) As DsEscenario
        Sub GuardarEscenario(ByVal escenario As DsEscenario)
#End Region

        'Nuevo modulo de configuracion.

        Function ConsultarRelacionCategoriaAmenaza(ByVal idCategoria As Integer) As DsRiesgoAmenaza
        ''' <summary>
        ''' Each relation is listed by the parent id, removed by the relation row's own id rather
        ''' than the two linked ids, and created from a relation dataset; scenario-objective and
        ''' threat-control links follow the same shape.
        ''' </summary>
        Sub EliminarRelacionCategoriaAmenaza(ByVal idRiesgoAmenaza As Integer)
        Sub EstablecerRelacionCategoriaAmenaza(ByVal riesgoAmenaza As DsRiesgoAmenaza)
        Function ConsultarRelacionEscenarioObjetivo(ByVal idEscenario As Integer) As DsEscenarioObjetivo
        Sub EliminarRelacionEscenarioObjetivo(ByVal idEscenarioObjetivo As Integer)
        Sub EstablecerRelacionEscenarioObjetivo(ByVal escenarioObjetivo As DsEscenarioObjetivo)

        'Parametrizacion de Controles.

        Sub GuardarParametrizacionControles(ByVal dsClase As DsClaseControl, ByVal dsEfectividad As DsEfectividadControl)
        ''' <summary>
        ''' ConsultarProbabilidad and ConsultarImpacto return the two dataset types that
        ''' GuardarParametrizacionProbImpacto saves in one call; ConsultarImpactoDescendiente
        ''' returns the same DsImpacto type, so it fits that save as well.
        ''' </summary>
        Function ConsultarProbabilidad(ByVal idEmpresa As Integer) As DsProbabilidad
        Function ConsultarImpactoDescendiente(ByVal idEmpresa As Integer) As DsImpacto
        Function ConsultarImpacto(ByVal idEmpresa As Integer) As DsImpacto

        Sub GuardarParametrizacionProbImpacto(ByVal dsProbabilidad As DsProbabilidad, ByVal dsImpacto As DsImpacto)

        Function ConsultarAlternativaTratamiento(ByVal idEmpresa As Integer) As DsAlternativaTratamiento

        Sub GuardarParametrizacionAlternativaTratamientoRiesgo(ByVal dsAlternativa As DsAlternativaTratamiento)
        ''' <summary>
        ''' The five datasets match, by type, the results of ConsultarManejabilidadRiesgoResidual,
        ''' ConsultarEstadoRiesgo, ConsultarEfectividadAccionesTratamiento,
        ''' ConsultarPrioridadAccionesTratamiento and ConsultarEstadoRecomendacion, so a caller can
        ''' load all five and save them back in one call; the argument order differs from the order
        ''' those queries are declared in.
        ''' </summary>
        Sub GuardarParametrosMonitoreo(ByVal manejabilidadRiesgo As DsManejabilidadRiesgoResidual, ByVal estadoRiesgo As DsEstadoRiesgo, ByVal efectividadATratamiento As DsEfectividadTratamiento, ByVal prioridadRecomendacion As DsPrioridadAccionTratamiento, ByVal estadoRecomendacion As DsEstadoRecomendacion)

        Function ConsultarRelacionAmenazaControl(ByVal idAmenaza As Integer) As DsAmenazaControl
        Sub EliminarRelacionAmenazaControl(ByVal idAmenazaControl As Integer)
        Sub EstablecerRelacionAmenazaControl(ByVal amenazaControl As DsAmenazaControl)

        Function ConsultarRespuesta(ByVal idEmpresa As Integer) As DsRespuesta
        Function CargarNombreAgentePorIdSegmento(ByVal IdSegmento As Integer) As DsAgenteGenerador

        Function CargarParametrosPeyRr(ByVal idEmpresa As Integer) As DsProteccionRiesgo
        Sub GuardarParametrizacionProteccionExistenteRiesgoResidual(ByVal dsEvaluacionAmenazas As DsProteccionRiesgo)
        Sub GuardarParametrosRespuesta(ByVal dsRespuesta As DsRespuesta)

        Function ConsultarRiesgoInherente(ByVal idEmpresa As Integer) As DsRiesgoInherente
        Sub GuardarParametrizacionRiesgoInherente(ByVal dsRiesgo As DsRiesgoInherente)

        Function ConsultarVulnerabilidades(ByVal IdEmpresa As Integer) As DsVulnerabilidad
        Function BuscarVulnerabilidadPorIdentificador(ByVal idVulnerabilidad As Integer, ByVal idEmpresa As Integer) As DsVulnerabilidad
        Function BuscarVulnerabilidadPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsVulnerabilidad
        Function CargarVulnerabilidad(ByVal idVulnerabilidad As Integer) As DsVulnerabilidad
        Sub GuardarVulnerabilidad(ByVal vulnerabilidad As DsVulnerabilidad)
        Sub EliminarVulnerabilidad(ByVal idVulnerabilidad As Integer)

        Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As DsRiesgoAmenaza

        Sub GuardarTipoRiesgo(ByVal tipoRiesgo As DsTipoRiesgo)

        Function ConsultarEfectividadAccionesTratamiento(ByVal idEmpresa As Integer) As DsEfectividadTratamiento
        Function ConsultarManejabilidadRiesgoResidual(ByVal idEmpresa As Integer) As DsManejabilidadRiesgoResidual
        Function ConsultarEstadoRiesgo(ByVal idEmpresa As Integer) As DsEstadoRiesgo
        Function ConsultarEstadoRecomendacion(ByVal idEmpresa As Integer) As DsEstadoRecomendacion
        Function ConsultarPrioridadAccionesTratamiento(ByVal idEmpresa As Integer) As DsPrioridadAccionTratamiento

        Function ConsultarControlPorIdControl(ByVal idControl As Integer) As DsControl
        Function ConsultarEstadoRecomedacionPorIdEstadoAccion(ByVal idEstadoAccion As Integer) As DsEstadoRecomendacion
        Function ConsultarIdentificadorEstadoRecomendacion(ByVal idEmpresa As Integer, ByVal valorRecomendacion As Integer) As DsEstadoRecomendacion
        Function ConsultarRespuestaPorIdRespuestaEmpresa(ByVal idRespuestaEmpresa As Integer) As DsRespuesta
        ''' <summary>
        ''' Takes no company id, like ConsultarCostoControles and ConsultarModelos below, so this
        ''' signature gives no way to filter the result by company.
        ''' </summary>
        Function ConsultarNivelesRiesgo() As DsCriticidad

        Function ConsultarCostoControles() As DsCostoControl
        Function CargarDatosCostoControl(ByVal idFactorCostoControl As Integer) As DsCostoControl
        Sub GuardarCostoControl(ByVal costo As DsCostoControl)
        ''' <summary>
        ''' Risk models are listed by company through ConsultarModRiesgos, loaded by id and saved as
        ''' DsModRiesgo; ConsultarCategoriasPorModeloRiesgo then lists the categories of one model
        ''' within a company.
        ''' </summary>
        Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer)
        Function CargarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As DsModRiesgo
        Sub GuardarModeloRiesgo(ByVal modeloRiesgo As DsModRiesgo)

        Function ConsultarFrecuenciaAplicacionControlPorEmpresaParaConfiguracion(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl
        Function ConsultarCategoriasPorModeloRiesgo(ByVal idModRiego As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        Function ConsultarModelos() As DsModelo
    End Interface
End Namespace
