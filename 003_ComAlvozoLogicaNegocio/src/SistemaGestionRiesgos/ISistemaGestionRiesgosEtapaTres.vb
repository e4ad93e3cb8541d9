' Sets out the third-stage contract relating a study's scenarios, areas, categories, objectives
' and threats. Pairwise links (escenario-área, escenario-categoría, área-categoría) are read by
' their two study row ids, saved whole through Guardar and GuardarOcurrencia members that take the
' matching Ds type, and deleted by a single link id. Objectives attach to a study scenario and
' threats to a scenario-objective row, each with Consultar, Guardar and Eliminar members. Sub
' members keyed by idEstudio handle stage state, and the closing queries list the scenarios, areas
' and critical categories that go past stage three.
Imports Com.Alvozo.Modelo

Namespace SistemaGestionRiesgos

    Public Interface ISistemaGestionRiesgosEtapaTres

#Region "DEFINICION ROLES"

        ''' <summary>
        ''' Each matrix query takes the two grouping row ids and returns the link type for that
        ''' pair.
        ''' </summary>
        Function ConsultarAmenazasEnEscenarioAndDependencia(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea
        Function ConsultarAmenazasEnEscenarioAndCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria
        Function ConsultarAmenazasEnAreaAndCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As DsAreaCategoria

#End Region

#Region "SUBFUNCIONALIDAD RELACION ENTRE ESCENARIOS Y OBJETIVOS"

        '************************* FLUJO 1 ********************************' 
        Function ConsultarRelacionEscenarioObjetivoYNoEstudio(ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivo
        ''' <summary>
        ''' Reads one study scenario by its row id, the same id used by the objective-relation
        ''' queries.
        ''' </summary>
        Function ConsultarEstudioEscenarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioEscenario
        'Relacionando Escenario - Objetivos en un estudio'
        Function ConsultarObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio
        ''' <summary>
        ''' Saving and deleting both take the whole DsEscenarioObjetivoEstudio, unlike the link
        ''' deletes below, which take a single id.
        ''' </summary>
        Sub GuardarRelacionEscenarioObjetivoEnEstudio(ByVal dsEscenarioObjetivoEstudio As DsEscenarioObjetivoEstudio)
        Sub EliminarObjetivosEstudio(ByVal dsEscenarioObjetivoEstudio As DsEscenarioObjetivoEstudio)

        '***********************************************************
#End Region

#Region "SUBFUNCIONALIDAD RELACION OBJETIVOS-AMENAZAS"
        '************************* FLUJO 2 ********************************' 
        ' Relación entre Estudio escenarioobjetivo y un estudio amenaza' 
        Function ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEscenarioObjetivoEstudio
        'Añadidos 30-11-06'
        Function ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo(ByVal idEstudioEscenario As Integer, ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaEscenario

        'Relacionando Escenario - Objetivos en un estudio'
        Function ConsultarAmenazasPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaObjetivo
        ''' <summary>
        ''' The threat-objective relation follows the same pattern: whole DsEstudioAmenazaObjetivo
        ''' in for both saving and deleting.
        ''' </summary>
        Sub GuardarRelacionObjetivoAmenazaEnEstudio(ByVal dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo)
        Sub EliminarRelacionObjetivoAmenazaEstudio(ByVal dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo)

        '***********************************************************
#End Region

        '**********************************************************
        Function ConsultarAmenazasNoRelacionadasConObjetivo(ByVal idEstudioEscenario As Integer) As Integer

#Region "SUBFUNCIONALIDAD RELACION ENTRE ESCENARIOS Y DEPENDENCIAS"

        '*************************** FLUJO1 ESCENARIOS - AREAS**********************************'
        Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea
        ''' <summary>
        ''' Reads one scenario-area link by scenario and area row ids.
        ''' </summary>
        Function ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea
        ''' <summary>
        ''' GuardarEscenarioArea and GuardarOcurrenciaEscenarioArea both take DsEscenarioArea but
        ''' are separate operations.
        ''' </summary>
        Sub GuardarEscenarioArea(ByVal escenarioArea As DsEscenarioArea)
        Sub GuardarOcurrenciaEscenarioArea(ByVal escenarioArea As DsEscenarioArea)
        '*************************** FLUJO1 AREAS - ESCENARIOS***********************************'
        '*************************** FLUJO1 ESCENARIOS - AREAS**********************************'
        Function ConsultarEstudioCategoriaPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioCategoria
        ''' <summary>
        ''' GuardarAreaCategoria, further down, takes the same DsAreaCategoria as
        ''' GuardarOcurrenciaAreaCategoria.
        ''' </summary>
        Function ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As DsAreaCategoria
        Sub GuardarOcurrenciaAreaCategoria(ByVal areaCategoria As DsAreaCategoria)
        '*************************** FLUJO1 AREAS - ESCENARIOS***********************************'

#End Region

#Region "SUBFUNCIONALIDAD RELACION ENTRE ESCENARIOS Y CATEGORIAS"

        '*************************** FLUJO2 ESCENARIOS - CATEGORIAS**********************************'
        Function ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria
        ''' <summary>
        ''' The scenario-category link repeats the pair of occurrence save and full save on
        ''' DsEscenarioCategoria.
        ''' </summary>
        Sub GuardarOcurrenciaEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria)
        Sub GuardarEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria)

#End Region


#Region "SUBFUNCIONALIDAD RELACION ENTRE AREAS Y CATEGORIAS"
        Sub GuardarAreaCategoria(ByVal areaCategoria As DsAreaCategoria)

#End Region

#Region "Menú Relacionar Escenarios"
        '------------------------------------------------------

        'Relacionar escenarios con areas
        Sub ManejarEstadosMatrizEscenariosAreas(ByVal idEstudio As Integer)

        'Relacionar escenarios con categorias
        Sub ManejarEstadosMatrizEscenariosCategorias(ByVal idEstudio As Integer)

        'Relacionar Areas con categorias
        Sub ManejarEstadosMatrizAreasCategorias(ByVal idEstudio As Integer)

#End Region

#Region "Menú Ver Matriz Amenazas de Escenarios Relacionados con "

        ''' <summary>
        ''' The view-matrix state handlers take only idEstudio and return nothing, like the
        ''' relate-matrix handlers above.
        ''' </summary>
        Sub ManejarEstadosVerMatrizAmenazasEscenariosAreas(ByVal idEstudio As Integer)

        Sub ManejarEstadosVerMatrizAmenazasEscenariosCategorias(ByVal idEstudio As Integer)

        Sub ManejarEstadosVerMatrizAmenazasAreasCategorias(ByVal idEstudio As Integer)

#End Region

#Region "Manejo de Estados Etapa Tres"

        ''' <summary>
        ''' FijarEstadoEnEstudio… and FijarEstadoTerminado… are separate Sub members for the same
        ''' relation step.
        ''' </summary>
        Sub FijarEstadoEnEstudioEnEstablecerRelacionEscenariosObjetivos(ByVal idEstudio As Integer)

        Sub FijarEstadoTerminadoEnEstablecerRelacionEscenariosObjetivos(ByVal idEstudio As Integer)

#End Region

#Region "Consultar escenarios Añadidos Nov 22, 2006"

        ''' <summary>
        ''' Returns scenarios by study with the actualizarEstado flag.
        ''' </summary>
        Function ConsultarEscenariosPorIdEstudioEnRelacionObjetivosAmenazas(ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioEscenario
#End Region

#Region "Eliminar escenario-área "

        ''' <summary>
        ''' Link deletes take the link's own id, not the two grouping ids used to read it.
        ''' </summary>
        Sub EliminarEscenarioArea(ByVal idEscenarioArea As Integer)

#End Region

#Region "Eliminar escenario-categoria"

        Sub EliminarEscenarioCategoria(ByVal idEscenarioCategoria As Integer)

#End Region


#Region "Eliminar área-categoria"

        Sub EliminarAreaCategoria(ByVal idAreaCategoria As Integer)

#End Region

        ''' <summary>
        ''' The …QuePasanDeEtapaTresEnAdelante queries return the same types as the ordinary
        ''' by-study queries, under separate names.
        ''' </summary>
        Function ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioEscenario
        Function ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos(ByVal idEstudio As Integer) As DsEstudioEscenario

        Function ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioArea
        Function ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioCategoria

    End Interface

End Namespace
