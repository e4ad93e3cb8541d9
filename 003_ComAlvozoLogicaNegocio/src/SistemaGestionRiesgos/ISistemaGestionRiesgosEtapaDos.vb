' Sets out the second-stage contract of a risk study, ISistemaGestionRiesgosEtapaDos. Its queries
' and saves are keyed by Integer ids for studies, companies, categories, threats, areas,
' scenarios, agents and segments, and they exchange Ds types from Com.Alvozo.Modelo. Most read
' members return a Ds instance and most write members take one back, so a caller can load a set
' with a Consultar or Cargar member, edit it, and pass it to the matching Guardar or Eliminar
' member. One family of questions recurs for category, area, scenario, agent and segment: inherent
' risk, risk level, loss-range distribution and threats per traffic-light cell. Several queries
' also carry an actualizarEstado Boolean beside their ids.
Imports Com.Alvozo.Modelo
Imports Com.Alvozo.Modelo.DsCalificacion

Namespace SistemaGestionRiesgos

#Region "ISistemaGestionRiesgosEtapaDos"

    ''' <summary>
    ''' Members are grouped by the axis they report on: categories first, then area organizacional,
    ''' escenarios, agentes generadores and segmentos. Each axis repeats the same set of queries:
    ''' inherent risk, detail, level, identifiers, loss-range distribution and threats per cell.
    ''' </summary>
    Public Interface ISistemaGestionRiesgosEtapaDos

        ''' <summary>
        ''' The company id comes before the study id. Both are Integer, so swapping them still
        ''' compiles.
        ''' </summary>
        Function ConsultarCategoriasRiesgoEmpresa(ByVal IdEmpresa As Integer, ByVal idEstudio As Integer) As DsEstudioCategoria
        ''' <summary>
        ''' Takes back the DsEstudioCategoria type that ConsultarCategoriasRiesgoEmpresa returns, so
        ''' a set loaded there can be edited and saved here.
        ''' </summary>
        Sub GuardarRiesgosAplicables(ByVal dsEstudioCategoria As DsEstudioCategoria)
        ''' <summary>
        ''' Takes a DsCalificacion but returns a DsEstudioCategoria, so saving a rating hands back
        ''' category data rather than the rating. ConsultarCalificacionChurmanPoridEstudio reads a
        ''' DsCalificacion back by study.
        ''' </summary>
        Function GuardarCalificacionChurman(ByVal calificacion As DsCalificacion) As DsEstudioCategoria
        Function ConsultarCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria
        Function ConsultarCategoriasCriticasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria
        ''' <summary>
        ''' Has the same argument and result as ConsultarCategoriasCriticasPorEstudio plus the
        ''' actualizarEstado flag. It is a separately named member, not an overload.
        ''' </summary>
        Function ConsultarCategoriasCriticasPorEstudioConManejoEstado(ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioCategoria
        ''' <summary>
        ''' Writes the same DsEstudioCategoria type that the critical-category queries return.
        ''' </summary>
        Sub GuardarRiesgosCriticos(ByVal dsEstudioCategoria As DsEstudioCategoria)
        Sub AdicionarNumeroParticipante(ByVal idEstudio As Integer, ByVal numeroParticipante As Integer)
        Function ConsultarCalificacionChurmanPoridEstudio(ByVal idEstudio As Integer) As DsCalificacion
        ''' <summary>
        ''' Returns DsEstudioAmenaza, while GuardarAmenazasEstudio and EliminarAmenazasEstudio take
        ''' DsRiesgoAmenazaEstudio. This result therefore cannot be passed straight to either of
        ''' them.
        ''' </summary>
        Function ConsultarAmenazasPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioAmenaza
        Sub GuardarAmenazasEstudio(ByVal dsRiesgoAmenazaEstudio As DsRiesgoAmenazaEstudio)
        ''' <summary>
        ''' Returns DsRiesgoAmenazaEstudio, the type that GuardarAmenazasEstudio and
        ''' EliminarAmenazasEstudio accept.
        ''' </summary>
        Function ConsultarAmenazaPoridEstudioAndidCategoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DsRiesgoAmenazaEstudio
        Sub EliminarAmenazasEstudio(ByVal dsRiesgoAmenazaEstudio As DsRiesgoAmenazaEstudio)
        Function ConsultarEstudioAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(ByVal IdEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' The second Integer differs among these threat-detail queries: idEmpresa for
        ''' vulnerabilities, agents and assets, idAgente for segments, and idEstudio for areas and
        ''' scenarios. Passing the wrong id compiles without complaint.
        ''' </summary>
        Function ConsultarVulnerabilidadesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaVulnerabilidad
        Function ConsultarAgentesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaAgente
        Function ConsultarSegmentosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento
        Function ConsultarActivosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaActivo
        Function ConsultarAreasAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaArea
        Function ConsultarEscenariosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' Incidents are read per threat here. CargarIncidenteSeguridad, GuardarIncidenteSeguridad
        ''' and EliminarIncidenteSeguridad further down work on single incidents.
        ''' </summary>
        Function ConsultarIncidentesAmenaza(ByVal idEstudioAmenaza As Integer) As DsIncidenteSeguridad
        Function ConsultarTiposRiesgo(ByVal idEmpresa As Integer) As DsTipoRiesgo
        ''' <summary>
        ''' Saves the threat together with five related sets in one call. Each set has the type
        ''' returned by the matching Consultar…Amenaza member above: vulnerabilities, agents,
        ''' assets, areas and scenarios. Segments go through GuardarSegmentoAmenaza instead.
        ''' TablaEvaluar is a free String whose accepted values this declaration does not fix.
        ''' </summary>
        Sub GuardarDocumentacionAmenaza(ByVal estudioAmenaza As DsEstudioAmenaza, ByVal dsEstudioAmenazaVulnerabilidad As DsEstudioAmenazaVulnerabilidad, _
                                      ByVal dsEstudioAmenazaAgente As DsEstudioAmenazaAgente, ByVal dsEstudioAmenazaActivo As DsEstudioAmenazaActivo, _
                                      ByVal dsEstudioAmenazaArea As DsEstudioAmenazaArea, ByVal dsEstudioAmenazaEscenario As DsEstudioAmenazaEscenario, ByVal TablaEvaluar As String)
        Function ConsultarRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' Takes the study and category pair, unlike ConsultarRiesgoInherentePorCategoriaRiesgo,
        ''' which takes only the study.
        ''' </summary>
        Function ConsultarNivelRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio
        Sub GuardarSegmentoAmenaza(ByVal dsEstudioAmenazaSegmento As DsEstudioAmenazaSegmento)
        Function ConsultarDatosCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' Deleting and loading take a bare incident id. Saving takes the whole
        ''' DsIncidenteSeguridad, the same type ConsultarIncidentesAmenaza returns.
        ''' </summary>
        Sub EliminarIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer)
        Function CargarIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer) As DsIncidenteSeguridad
        Sub GuardarIncidenteSeguridad(ByVal incidenteSeguridad As DsIncidenteSeguridad)
        ''' <summary>
        ''' Parameters run study, category, level. ConsultarAmenazasPorRangoPerdidaAndCategoria runs
        ''' rango, level, study, category. All are Integer, so a mixed-up order is not caught at
        ''' compile time.
        ''' </summary>
        Function ConsultarDistribucionAmenazasEnRangosDePerdida(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        ''' <summary>
        ''' Starts from a single idRiesgoAmenazaEstudio and returns the DsRiesgoAmenazaEstudio type
        ''' used by the category risk queries.
        ''' </summary>
        Function CargarIdentificadoresDeEstudioAndCategoriaRiesgo(ByVal idRiesgoAmenazaEstudio As Integer) As DsRiesgoAmenazaEstudio

        '-------------------------------------------------------------
        'A::::: Agregadas el 23 de Noviembre
        Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioArea
        ''' <summary>
        ''' ConsultarAreasPorIdEstudio above takes only idEstudio. ISistemaGestionRiesgosEtapaSeis
        ''' declares a two-argument ConsultarAreasPorIdEstudio with the same return type, so a class
        ''' implementing both interfaces needs a separate Implements clause for each.
        ''' </summary>
        Function ConsultarEscenariosPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioEscenario
        '-------------------------------------------------------------


        '----------------------------------------------------------------
        ' Agregada la forma que mostraran amenazas, dependiendo cual sea la tabla que se pase.
        ' -----------------------------------------------------------------

        Function ConsultarAmenazasPorCategoria(ByVal idEstudioCategoria As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
        ''' <summary>
        ''' The area and scenario variants mirror ConsultarAmenazasPorCategoria: one grouping row id
        ''' plus actualizarEstado, returning DsEstudioAmenaza.
        ''' </summary>
        Function ConsultarAmenazasPorAreaOrganizacional(ByVal idEstudioArea As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
        Function ConsultarAmenazasPorEscenario(ByVal idEstudioEscenario As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza

        ''' <summary>
        ''' Same result as CargarIdentificadoresDeEstudioAndCategoriaRiesgo, but reached from an
        ''' idEstudioCategoria instead of an idRiesgoAmenazaEstudio.
        ''' </summary>
        Function CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarAmenazasPorRangoPerdidaAndCategoria(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' The probability and impact integers select one cell of the inherent-risk grid for this
        ''' category.
        ''' </summary>
        Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoRI(ByVal idEstudioCategoria As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' Takes the same probability and impact pair as the …PorCeldaSemaforoRI queries, plus the
        ''' company, and returns a DsCriticidad rather than threats.
        ''' </summary>
        Function ObtenerColorSemaforoRiesgoInherente(ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer, ByVal idEmpresa As Integer) As DsCriticidad
        '-------------Area Organizacional ---------------------------

        Function ConsultarAmenazasDeAreaPorCeldaSemaforoRI(ByVal idEstudioArea As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' The area and scenario cell queries keep the category version's order: grouping id, then
        ''' probability, then impact.
        ''' </summary>
        Function ConsultarAmenazasDeEscenarioPorCeldaSemaforoRI(ByVal idEstudioEscenario As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' On the area axis most members return DsEstudioAmenazaArea. The exception is the
        ''' loss-range distribution, which returns DsRangoPerdidaEstudio.
        ''' </summary>
        Function ConsultarRiesgoInherentePorAreaOrganizacional(ByVal idEstudio As Integer) As DsEstudioAmenazaArea
        Function ConsultarDatosArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea

        Function ConsultarNivelRiesgoInherentePorArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea

        Function CargarIdentificadoresDeEstudioAndAreaOrganizacional(ByVal idEstudioEstudioAmenazaArea As Integer) As DsEstudioAmenazaArea

        ''' <summary>
        ''' Returns DsRangoPerdidaEstudio, the same type as the category and scenario distributions,
        ''' so one consumer can read all three.
        ''' </summary>
        Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio

        ''' <summary>
        ''' Arguments run rango, nivel, estudio, area.
        ''' ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea takes estudio, area, nivel.
        ''' </summary>
        Function ConsultarAmenazasPorRangoPerdidaAndArea(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea

        '---------------------------- Escenarios --------------------------
        Function ConsultarRiesgoInherentePorEscenario(ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' The scenario axis repeats the area pattern with idEscenario and
        ''' DsEstudioAmenazaEscenario results.
        ''' </summary>
        Function ConsultarDatosEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario

        Function ConsultarNivelRiesgoInherentePorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario

        Function CargarIdentificadoresDeEstudioAndEscenario(ByVal idEstudioAmenazaEscenario As Integer) As DsEstudioAmenazaEscenario

        Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio

        ''' <summary>
        ''' Returns DsEstudioAmenazaEscenario, where the category counterpart returns
        ''' DsRiesgoAmenazaEstudio and the area one returns DsEstudioAmenazaArea.
        ''' </summary>
        Function ConsultarAmenazasPorRangoPerdidaAndEscenario(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario

        '---------------------------- Agentes generadores ----------------------------------
        Function ConsultarRiesgoInherentePorAgenteGenerador(ByVal idEstudio As Integer) As DsEstudioAmenazaAgente
        ''' <summary>
        ''' Agent queries take idEstudio with idAgente, not the single grouping row id that the
        ''' category, area and scenario queries use.
        ''' </summary>
        Function ConsultarAmenazasPorAgenteGenerador(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenaza

        Function ConsultarAmenazasDeAgentePorCeldaSemaforoRI(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' GuardarDelphy returns an Integer. ConsultarDelphy reads the DsDelphy back by study id.
        ''' </summary>
        Function GuardarDelphy(ByVal delphy As Modelo.DsDelphy) As Integer
        Function ConsultarDelphy(ByVal idEstudio As Integer) As DsDelphy

        '-------------------------------- Segmentos -------------------------------------------
        Function ConsultarRiesgoInherentePorSegmentos(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento
        ''' <summary>
        ''' Segment queries need study, agent and segment together, so a segment is always addressed
        ''' under its agent.
        ''' </summary>
        Function ConsultarAmenazasPorAgenteGeneradorAndSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsEstudioAmenaza

        Function ConsultarAmenazasDeSegmentoPorCeldaSemaforoRI(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Goes from a segment id to a DsEstudioAmenazaAgente.
        ''' </summary>
        Function CargarIdentificadorAgente(ByVal idSegmento As Integer) As DsEstudioAmenazaAgente

        ''' <summary>
        ''' Company, then study, then the actualizarEstado flag.
        ''' </summary>
        Function ConsultarAmenazasAndRiesgoInherentePorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza

        ''' <summary>
        ''' Takes DsEstudioAmenaza, the type that the threat listings above return.
        ''' </summary>
        Sub GuardarSeleccionAmenazas(ByVal dsSeleccionAmenazas As DsEstudioAmenaza)

        ''' <summary>
        ''' Saves the same DsEstudioAmenazaAlternativa type that
        ''' ConsultarAlternativasTratamientoPorAmenaza returns.
        ''' </summary>
        Sub GuardarAlternativaTratamientoAmenaza(ByVal dsAlternativaPorAmenaza As DsEstudioAmenazaAlternativa)

        ''' <summary>
        ''' This and the scenario counterpart return a Boolean instead of a data set.
        ''' </summary>
        Function ConsultarAreasNoRelacionadasConAmenazas(ByVal idEstudio As Integer) As Boolean

        Function ConsultarEscenariosNoRelacionadasConAmenazas(ByVal idEstudio As Integer) As Boolean

        Function ConsultarAlternativasTratamientoPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaAlternativa

        Function ConsultarRangoImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria

        ''' <summary>
        ''' These Sub members take only idEstudio and return nothing, so their outcome is seen only
        ''' by querying again.
        ''' </summary>
        Sub FijarEstadoTerminadoDocumentacionAmenazas(ByVal idEstudio As Integer)

        Sub ActualizarEstadoPerfilRiesgoInherentePorAgente(ByVal idEstudio As Integer)

        Sub ActualizarEstadoPerfilRiesgoInherentePorSegmento(ByVal idEstudio As Integer)

        ''' <summary>
        ''' The two Delphy reports return different types: DsRangoImpacto for the first and DsDelphy
        ''' for the second.
        ''' </summary>
        Function ConsultaReporteDelphyUno(ByVal idEstudio As Integer) As DsRangoImpacto

        Function ConsultaReporteDelphyDos(ByVal idEstudio As Integer) As DsDelphy

        Function ConsultarCategoriasDeRiesgoSegunPriorizacion(ByVal idEstudio As Integer) As DsEstudioCategoria

        ''' <summary>
        ''' Takes study then company, the reverse of the order in ConsultarCategoriasRiesgoEmpresa.
        ''' Both are Integer.
        ''' </summary>
        Function ConsultarCategoriasDeRiesgoSegunPriorizacionPorChurman(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioCategoria

        ''' <summary>
        ''' The area, scenario and category state updates share the same idEstudio-only, no-result
        ''' shape as the agent and segment ones.
        ''' </summary>
        Sub ActualizarEstadoPerfilRIPorArea(ByVal idEstudio As Integer)

        Sub ActualizarEstadoPerfilRIPorEscenario(ByVal idEstudio As Integer)

        Sub ActualizarEstadoPerfilRIPorCategoria(ByVal idEstudio As Integer)

        Function ConsultarCategoriasDeRiesgoSinRealizarPriorizacion(ByVal idEstudio As Integer) As DsEstudioCategoria

        ''' <summary>
        ''' A second areas-by-study query returning DsEstudioArea, distinct from
        ''' ConsultarAreasPorIdEstudio.
        ''' </summary>
        Function ConsultarAreasOrgAsociadasAIdEstudio(ByVal idEstudio As Integer) As DsEstudioArea

        '''' Funcionalidad de buscador de AMENAZAS
        'vulnerabilidad
        Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsEstudioAmenazaVulnerabilidad
        ''' <summary>
        ''' Each search comes in two variants, by description String or by Integer id. Both take the
        ''' threat-study and company ids first.
        ''' </summary>
        Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idVulnerabilidad As Integer) As DsEstudioAmenazaVulnerabilidad
        'Agentes
        Function ConsultarAgentesAmenazaParaBusquedaPorIdAgente(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaAgente
        Function ConsultarAgentesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descricpionAgente As String) As DsEstudioAmenazaAgente
        'Activo
        Function ConsultarActivoAmenazaParaBusquedaPorIdActivo(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idActivo As Integer) As DsEstudioAmenazaActivo
        ''' <summary>
        ''' The id search is named in the singular (ConsultarActivoAmenaza…) and the description
        ''' search in the plural. Both return DsEstudioAmenazaActivo.
        ''' </summary>
        Function ConsultarActivosAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsEstudioAmenazaActivo

        ''' <summary>
        ''' Same signature as ConsultarCategoriasPorEstudio, but a separate member.
        ''' </summary>
        Function ReporteConsultarCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria

    End Interface
#End Region

End Namespace
