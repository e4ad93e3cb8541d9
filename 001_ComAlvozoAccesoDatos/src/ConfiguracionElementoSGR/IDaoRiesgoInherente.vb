Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoRiesgoInherente

        Function ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto(ByVal idProbabilidad As Integer, ByVal idImpacto As Integer) As DsRiesgoInherente

    End Interface
End Namespace
