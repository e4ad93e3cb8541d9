Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoCriticidad

        Function ObtenerColorAndSignificadoRiesgoInherente(ByVal idEmpresa As Integer) As DsCriticidad

    End Interface
End Namespace
