Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoFactorImpactadoEstudioAmenaza

        ''' <summary>
        ''' Takes three Integer ids, idMonitoreo among them, and returns
        ''' DsFactorImpactadoEstudioAmenaza.
        ''' </summary>
        Function ConsultarAspectosImpactadosPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idMonitoreo As Integer) As DsFactorImpactadoEstudioAmenaza

    End Interface
End Namespace
