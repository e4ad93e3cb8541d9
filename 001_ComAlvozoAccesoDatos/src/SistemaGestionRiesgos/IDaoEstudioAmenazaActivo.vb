Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaActivo

        Function ContarIdEstudioAmenazaEnEstudioAmenazaActivo(ByVal idEstudioAmenaza As Integer) As Integer

    End Interface
End Namespace
