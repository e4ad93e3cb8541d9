Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoCaracterizacion

        Function ConsultaReporteCaracterizacionProceso(ByVal idEstudio As Integer) As DataSet
        Function ConsultaReporteCaracterizacionAplicacion(ByVal idEstudio As Integer) As DataSet

    End Interface
End Namespace
