Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Contract with one read: a DsAccionTratamiento for a single treatment-action id.
    ''' </summary>
    Public Interface IDaoAccionTratamiento

        Function ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento(ByVal idAccionTratamiento As Integer) As DsAccionTratamiento

    End Interface
End Namespace
