Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioEscenarioAmenazaControl

        Sub EliminarRelacionAmenazaControlEnEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
