Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioEscenarioAmenazaControl

        ''' <summary>
        ''' Both writes take the caller's IDataBase and are keyed by idEstudioAmenazaEscenario; the
        ''' insert also takes a control id and a frequency id.
        ''' </summary>
        Sub EliminarRelacionAmenazaControlEnEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase)
        Function ConsultarControlesEscenarioPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioEscenarioAmenazaControl
        Sub InsertarControlEnEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal idControl As Integer, ByVal idFrecuenciaAplicacion As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
