Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Segment-level counterpart of the agent queries. Each query adds idSegmento after idEstudio
    ''' and idAgente and returns the same dataset types as its agent-level twin.
    ''' </summary>
    Public Interface IDaoEstudioAgenteSegmento

        Function ConsultarRiesgoInherentePorSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento
        Function ObtenerTotalAmenazasPorNivelAndSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsAmenazasPorNivelRiesgo
        ''' <summary>
        ''' Five Integer parameters in a fixed order (study, agent, segment, probability, impact).
        ''' Swapping two of them still compiles, so order matters.
        ''' </summary>
        Function ConsultarAmenazasPoridSegmentoAndidAgenteAndValorProbabilidadAndValorImpacto(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasPoridAgenteGeneradorAndidSegmentoAndidEstudio(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsEstudioAmenaza
        ''' <summary>
        ''' Takes only a segment id, with no study or agent filter among its parameters.
        ''' </summary>
        Function ContarSegmentoEnEstudioAmenazaSegmento(ByVal idSegmento As Integer) As Integer

    End Interface
End Namespace
