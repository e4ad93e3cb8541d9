Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaAlternativa

        Function ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa(ByVal idEstudioAmenaza As Integer) As Integer

    End Interface
End Namespace
