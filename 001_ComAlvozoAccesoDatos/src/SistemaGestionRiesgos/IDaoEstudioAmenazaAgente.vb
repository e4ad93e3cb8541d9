Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaAgente

        Function ContarIdEstudioAmenazaEnEstudioAmenazaAgente(ByVal idEstudioAmenaza As Integer) As Integer

    End Interface
End Namespace
