Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Read-only threat queries grouped by generating agent. Each member takes idEstudio first. The
    ''' list queries narrow by agent and, in one case, by a probability and impact value pair.
    ''' </summary>
    Public Interface IDaoEstudioAgente

        Function ConsultarRiesgoInherentePorAgenteGenerador(ByVal idEstudio As Integer) As DsEstudioAmenazaAgente
        ''' <summary>
        ''' Returns a DsAmenazasPorNivelRiesgo rather than a threat dataset.
        ''' </summary>
        Function ObtenerTotalAmenazasPorNivel(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsAmenazasPorNivelRiesgo
        Function ConsultarAmenazasPoridAgenteAndValorProbabilidadAndValorImpacto(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasPoridAgenteGeneradorAndidEstudio(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenaza

    End Interface
End Namespace
