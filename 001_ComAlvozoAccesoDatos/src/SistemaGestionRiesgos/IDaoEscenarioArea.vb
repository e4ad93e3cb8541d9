Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Scenario-area links keyed by a study-scenario id and a study-area id. The two reads take no
    ''' IDataBase, while save, update and delete run on the IDataBase the caller passes.
    ''' </summary>
    Public Interface IDaoEscenarioArea
        Function ConsultarAmenazasEnEscenarioAndDependencia(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea
        Function ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea
        ''' <summary>
        ''' Save and update both take the whole DsEscenarioArea, not a single row, and return an
        ''' Integer. Delete below takes the link's own id instead of the scenario-area pair.
        ''' </summary>
        Function GuardarEscenarioArea(ByVal escenarioArea As DsEscenarioArea, ByVal db As IDataBase) As Integer
        Function ActualizarEscenarioArea(ByVal escenarioArea As DsEscenarioArea, ByVal db As IDataBase) As Integer
        Sub EliminarEscenarioArea(ByVal idEscenarioArea As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
