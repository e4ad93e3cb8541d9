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
        ''' by name. Results are filtered by both company and impact type.
        ''' </summary>
        Function ConsultarRangos(ByVal IdEmpresa As Integer, ByVal idTipoImpacto As Integer) As DataSet
        Sub GuardarRango(ByVal rango As Data.DsRangoPerdida)
        Function CargarRango(ByVal IdRango As Integer) As Data.DsRangoPerdida
        Sub EliminarRango(ByVal IdRango As Integer)
        Overloads Function ConsultarFrecuenciaAmenaza(ByVal IdEmpresa As Integer) As DataSet
        Function CargarFrecuenciaAmenaza(ByVal IdFrecuencia As Integer) As Data.DsFrecuenciaOcurrencia

        Function ConsultarFactorI(ByVal IdEmpresa As Integer) As DataSet
        Sub GuardarFactorI(ByVal factorI As Data.DsFactorImpactado)
        Function CargarFactorI(ByVal IdFactorI As Integer) As Data.DsFactorImpactado
        Sub EliminarFactorI(ByVal IdFactorI As Integer)

        Sub GuardarFrecuenciaAmenaza(ByVal frecuenciaA As Data.DsFrecuenciaOcurrencia)

        ''' <summary>
        ''' Argument order is probabilidad before impacto, the reverse of the method name. Both are
        ''' Integer, so swapping them still compiles and looks up a different cell.
        ''' </summary>
        Function ConsultarRiesgoInherentePorValorImpactoAndValorProbabilidad( _
                   ByVal idEmpresa As Integer, _
                   ByVal valorProbabilidad As Integer, _
                   ByVal valorImpacto As Integer) As Data.DsRiesgoInherente

#End Region


#Region "Amenazas"

        Overloads Function ConsultarAmenazas(ByVal IdEmpresa As Integer) As Data.DsAmenaza
        ''' <summary>
        ''' The second Integer is the acting user's id, not the company id. Some deletions here take
        ''' it and others do not, so check each signature.
        ''' </summary>
        Sub EliminarAmenaza(ByVal IdAmenaza As Integer, ByVal idUsuario As Integer)
        ''' <summary>
        ''' Identifier searches take the record id first and the company id second. Description
        ''' searches take the company id first. Mixing up the order still compiles.
        ''' </summary>
        Function BuscarAmenazaPorIdentificador(ByVal idAmenaza As Integer, ByVal idEmpresa As Integer) As Data.DsAmenaza
        Function BuscarAmenazaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As Data.DsAmenaza

#End Region

#Region "Controles"

        ''' <summary>
        ''' Takes a control id, not a company id. ConsultarControlesPorEmpresa lists a company's
        ''' controls.
        ''' </summary>
        Overloads Function ConsultarControles(ByVal IdControl As Integer) As Data.DsControl
        Overloads Function ConsultarControlesPorEmpresa(ByVal IdEmpresa As Integer) As Data.DsControl
        Function BuscarControlPorIdentificador(ByVal idControl As Integer, ByVal idEmpresa As Integer) As Data.DsControl
        Function BuscarControlPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionControl As String) As Data.DsControl
        ''' <summary>
        ''' No return type is declared and this file does not set Option Strict, so the result is
        ''' Object. Callers must cast it themselves.
        ''' </summary>
        Function GuardarControl(ByVal control As Data.DsControl)
        Sub EliminarControl(ByVal idControl As Integer, ByVal idUsuario As Integer)

#End Region

#Region "Amenaza"

        Function CargarAmenaza(ByVal idAmenaza As Integer) As Data.DsAmenaza
        Sub GuardarAmenaza(ByVal amenaza As Data.DsAmenaza)

#End Region

#Region "Objetivos Control"
        Function ConsultarObjetivosControlPorEmpresa(ByVal IdEmpresa As Integer) As Data.DsObjetivoControl
        Function ConsultarClaseControl(ByVal idEmpresa As Integer) As Data.DsClaseControl
        Function ConsultarEfectividad(ByVal idEmpresa As Integer) As Data.DsEfectividadControl
        ''' <summary>
        ''' Takes no company id, unlike the other parameter queries in this region.
        ''' </summary>
        Function ConsultarTipoControl() As Data.DsTipoControl
        Function BuscarObjetivoControlPorIdentificador(ByVal idObjetivo As Integer) As Data.DsObjetivoControl
        Function BuscarObjetivoControlPorDescripcion(ByVal idObjetivo As Integer, ByVal descripcionObjetivo As String) As Data.DsObjetivoControl

        ''' <summary>
        ''' The result is Object because no return type is declared.
        ''' </summary>
        Function GuardarObjetivoControl(ByVal objetivo As Data.DsObjetivoControl)
        Sub EliminarObjetivoControl(ByVal IdObjetivo As Integer, ByVal idUsuario As Integer)
#End Region

#Region "Activos Impactados"

        Function ConsultarActivos(ByVal idEmpresa As Integer) As Data.DsActivoImpactado
        Sub EliminarActivo(ByVal idActivo As Integer)
        Function BuscarActivoPorIdentificador(ByVal idActivo As Integer, ByVal idEmpresa As Integer) As Data.DsActivoImpactado
        Function BuscarActivoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As Data.DsActivoImpactado
        Function CargarActivo(ByVal idActivo As Integer) As Data.DsActivoImpactado
        Sub GuardarActivo(ByVal activo As Data.DsActivoImpactado)

#End Region

#Region "Agentes generadores"

        Function ConsultarAgentes(ByVal idEmpresa As Integer) As Data.DsAgenteGenerador
        Sub EliminarAgente(ByVal idAgente As Integer)
        Function BuscarAgentePorIdentificador(ByVal idAgente As Integer, ByVal idEmpresa As Integer) As Data.DsAgenteGenerador
        Function BuscarAgentePorNombre(ByVal idEmpresa As Integer, ByVal descripcion As String) As Data.DsAgenteGenerador
#End Region

#Region "Categorias"

        Function ConsultarCategorias(ByVal IdEmpresa As Integer) As Data.DsCategoriaRiesgo
        Sub EliminarCategoria(ByVal IdCategoria As Integer, ByVal idUsuario As Integer)
        Function BuscarCategoriaPorIdentificador(ByVal idCategoria As Integer, ByVal idEmpresa As Integer) As Data.DsCategoriaRiesgo
        Function BuscarCategoriaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As Data.DsCategoriaRiesgo
        Function CargarAgente(ByVal idAgente As Integer) As Data.DsAgenteGenerador

        ''' <summary>
        ''' The result is Object because no return type is declared. GuardarCategoria, by contrast,
        ''' declares Integer.
        ''' </summary>
        Function GuardarAgente(ByVal agente As Data.DsAgenteGenerador)
#End Region

#Region "Segmentos"

        Function ConsultarSegmentos(ByVal idAgente As Integer) As Data.DsSegmento
        Sub EliminarSegmento(ByVal IdSegmento As Integer)
        Function CargarSegmento(ByVal idSegmento As Integer) As Data.DsSegmento
        Sub GuardarSegmento(ByVal segmento As Data.DsSegmento)
#End Region

        Function CargarCategoria(ByVal idCategoria As Integer) As Data.DsCategoriaRiesgo
        ''' <summary>
        ''' Declares an Integer result. The other saves in this file return nothing or an untyped
        ''' Object.
        ''' </summary>
        Overloads Function GuardarCategoria(ByVal categoria As Data.DsCategoriaRiesgo) As Integer

#Region "Modelos de riesgo"

        Overloads Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As Data.DsModRiesgo

#End Region

#Region "Escenario-Configuracion"

        ''' <summary>
        ''' Scenario type comes before the company id, the reverse of most queries here.
        ''' </summary>
        Overloads Function ConsultarEscenarios(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer) As Data.DsEscenario
        ''' <summary>
        ''' Adds the study id as a third filter on the same type and company pair.
        ''' </summary>
        Function ConsultarEscenariosPorProceso(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer, ByVal idEstudio As Integer) As Data.DsEscenario

        Sub EliminarEscenario(ByVal IdEscenario As Integer)
        ''' <summary>
        ''' The scenario type is passed last and is part of the search key, so the same id or
        ''' description under another type is not found.
        ''' </summary>
        Function BuscarEscenarioPorIdentificador(ByVal idEscenario As Integer, ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As Data.DsEscenario
        Function BuscarEscenarioPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String, ByVal idTipoEscenario As Integer) As Data.DsEscenario
        Function CargarEscenario(ByVal idEscenario As Integer) As Data.DsEscenario
        Sub GuardarEscenario(ByVal escenario As Data.DsEscenario)
#End Region

        'Nuevo modulo de configuracion.

        Function ConsultarRelacionCategoriaAmenaza(ByVal idCategoria As Integer) As Data.DsRiesgoAmenaza
        Sub EliminarRelacionCategoriaAmenaza(ByVal idRiesgoAmenaza As Integer)
        Sub EstablecerRelacionCategoriaAmenaza(ByVal riesgoAmenaza As Data.DsRiesgoAmenaza)
        Function ConsultarRelacionEscenarioObjetivo(ByVal idEscenario As Integer) As Data.DsEscenarioObjetivo
        Sub EliminarRelacionEscenarioObjetivo(ByVal idEscenarioObjetivo As Integer)
        Sub EstablecerRelacionEscenarioObjetivo(ByVal escenarioObjetivo As Data.DsEscenarioObjetivo)

        'Parametrizacion de Controles.

        Sub GuardarParametrizacionControles(ByVal dsClase As Data.DsClaseControl, ByVal dsEfectividad As Data.DsEfectividadControl)
        Function ConsultarProbabilidad(ByVal idEmpresa As Integer) As Data.DsProbabilidad
        Function ConsultarImpactoDescendiente(ByVal idEmpresa As Integer) As Data.DsImpacto
        Function ConsultarImpacto(ByVal idEmpresa As Integer) As Data.DsImpacto

        ''' <summary>
        ''' Probability and impact scales are saved in one call, so both datasets must be passed
        ''' together.
        ''' </summary>
        Sub GuardarParametrizacionProbImpacto(ByVal dsProbabilidad As Data.DsProbabilidad, ByVal dsImpacto As Data.DsImpacto)

        Function ConsultarAlternativaTratamiento(ByVal idEmpresa As Integer) As Data.DsAlternativaTratamiento

        Sub GuardarParametrizacionAlternativaTratamientoRiesgo(ByVal dsAlternativa As Data.DsAlternativaTratamiento)
        ''' <summary>
        ''' Five monitoring parameter sets go in one call. Each has its own dataset type, so a wrong
        ''' slot fails to compile.
        ''' </summary>
        Sub GuardarParametrosMonitoreo(ByVal manejabilidadRiesgo As Data.DsManejabilidadRiesgoResidual, ByVal estadoRiesgo As Data.DsEstadoRiesgo, ByVal efectividadATratamiento As Data.DsEfectividadTratamiento, ByVal prioridadRecomendacion As Data.DsPrioridadAccionTratamiento, ByVal estadoRecomendacion As Data.DsEstadoRecomendacion)

        Function ConsultarRelacionAmenazaControl(ByVal idAmenaza As Integer) As Data.DsAmenazaControl
        Sub EliminarRelacionAmenazaControl(ByVal idAmenazaControl As Integer)
        Sub EstablecerRelacionAmenazaControl(ByVal amenazaControl As Data.DsAmenazaControl)

        Function ConsultarRespuesta(ByVal idEmpresa As Integer) As Data.DsRespuesta
        Function CargarNombreAgentePorIdSegmento(ByVal IdSegmento As Integer) As Data.DsAgenteGenerador

        Function CargarParametrosPeyRr(ByVal idEmpresa As Integer) As Data.DsProteccionRiesgo
        Sub GuardarParametrizacionProteccionExistenteRiesgoResidual(ByVal dsEvaluacionAmenazas As Data.DsProteccionRiesgo)
        Sub GuardarParametrosRespuesta(ByVal dsRespuesta As Data.DsRespuesta)

        Function ConsultarRiesgoInherente(ByVal idEmpresa As Integer) As Data.DsRiesgoInherente
        Sub GuardarParametrizacionRiesgoInherente(ByVal dsRiesgo As Data.DsRiesgoInherente)

        Function ConsultarVulnerabilidades(ByVal IdEmpresa As Integer) As Data.DsVulnerabilidad
        Function BuscarVulnerabilidadPorIdentificador(ByVal idVulnerabilidad As Integer, ByVal idEmpresa As Integer) As Data.DsVulnerabilidad
        Function BuscarVulnerabilidadPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As Data.DsVulnerabilidad
        Function CargarVulnerabilidad(ByVal idVulnerabilidad As Integer) As Data.DsVulnerabilidad
        Sub GuardarVulnerabilidad(ByVal vulnerabilidad As Data.DsVulnerabilidad)
        Sub EliminarVulnerabilidad(ByVal idVulnerabilidad As Integer)

        Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As Data.DsRiesgoAmenaza

        Sub GuardarTipoRiesgo(ByVal tipoRiesgo As Data.DsTipoRiesgo)

        Function ConsultarEfectividadAccionesTratamiento(ByVal idEmpresa As Integer) As Data.DsEfectividadTratamiento
        Function ConsultarManejabilidadRiesgoResidual(ByVal idEmpresa As Integer) As Data.DsManejabilidadRiesgoResidual
        Function ConsultarEstadoRiesgo(ByVal idEmpresa As Integer) As Data.DsEstadoRiesgo
        Function ConsultarEstadoRecomendacion(ByVal idEmpresa As Integer) As Data.DsEstadoRecomendacion
        Function ConsultarPrioridadAccionesTratamiento(ByVal idEmpresa As Integer) As Data.DsPrioridadAccionTratamiento

        Function ConsultarControlPorIdControl(ByVal idControl As Integer) As Data.DsControl
        Function ConsultarEstadoRecomedacionPorIdEstadoAccion(ByVal idEstadoAccion As Integer) As Data.DsEstadoRecomendacion
        ''' <summary>
        ''' Looks up the recommendation state by its numeric value within a company, not by its
        ''' identifier.
        ''' </summary>
        Function ConsultarIdentificadorEstadoRecomendacion(ByVal idEmpresa As Integer, ByVal valorRecomendacion As Integer) As Data.DsEstadoRecomendacion
        Function ConsultarRespuestaPorIdRespuestaEmpresa(ByVal idRespuestaEmpresa As Integer) As Data.DsRespuesta
        ''' <summary>
        ''' Takes no company id.
        ''' </summary>
        Function ConsultarNivelesRiesgo() As Data.DsCriticidad

        ''' <summary>
        ''' Takes no company id, unlike most configuration queries here.
        ''' </summary>
        Function ConsultarCostoControles() As Data.DsCostoControl
        Function CargarDatosCostoControl(ByVal idFactorCostoControl As Integer) As Data.DsCostoControl
        Sub GuardarCostoControl(ByVal costo As Data.DsCostoControl)
        Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer)
        Function CargarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As Data.DsModRiesgo
        Sub GuardarModeloRiesgo(ByVal modeloRiesgo As Data.DsModRiesgo)

        Function ConsultarFrecuenciaAplicacionControlPorEmpresaParaConfiguracion(ByVal idEmpresa As Integer) As Data.DsFrecuenciaAplicacionControl
        Function ConsultarCategoriasPorModeloRiesgo(ByVal idModRiego As Integer, ByVal idEmpresa As Integer) As Data.DsCategoriaRiesgo
        ''' <summary>
        ''' Takes no company id.
        ''' </summary>
        Function ConsultarModelos() As Data.DsModelo
    End Interface
End Namespace
