Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for scenario-to-objective links as DsEscenarioObjetivo. Links are read by company
    ''' and scenario type, by scenario, or by a scenario and objective pair.
    ''' GuardarEscenarioObjetivo and EliminarEscenarioObjetivo run on the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoEscenarioObjetivo

        Function ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenarioObjetivo
        Function ConsultarEscenarioObjetivoPoridEscenario(ByVal idEscenario As Integer) As DsEscenarioObjetivo
        Function ConsultarEscenarioObjetivoPoridEscenarioAndidObjetivo(ByVal idEscenario As Integer, ByVal idObjetivo As Integer) As DsEscenarioObjetivo
        Function GuardarEscenarioObjetivo(ByVal escenarioObjetivo As DsEscenarioObjetivo, ByVal db As IDataBase) As Integer
        Sub EliminarEscenarioObjetivo(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
