Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoEscenarioObjetivo

        Function ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenarioObjetivo

    End Interface
End Namespace
