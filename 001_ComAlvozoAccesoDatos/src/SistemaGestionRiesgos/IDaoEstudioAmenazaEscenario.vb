Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioAmenazaEscenario

        Function ContarIdEstudioAmenazaEnEstudioAmenazaEscenario(ByVal idEstudioAmenaza As Integer) As Integer
        Function ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario
        Sub ActualizarCamposDeEvaluacionPE(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
