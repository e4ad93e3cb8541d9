Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioArea

        Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea

    End Interface
End Namespace
