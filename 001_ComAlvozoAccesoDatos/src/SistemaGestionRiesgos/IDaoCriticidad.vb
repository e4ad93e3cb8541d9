Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Read-only criticality lookups, each returning a DsCriticidad; none takes an IDataBase. Two
    ''' are scoped by company id and ConsultarNivelesRiesgo takes no argument at all.
    ''' </summary>
    Public Interface IDaoCriticidad

        Function ObtenerColorAndSignificadoRiesgoInherente(ByVal idEmpresa As Integer) As DsCriticidad
        Function ConsultarNivelesRiesgo() As DsCriticidad
        Function ObtenerColorSemaforoRiesgoInherente(ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer, ByVal idEmpresa As Integer) As DsCriticidad

    End Interface
End Namespace
