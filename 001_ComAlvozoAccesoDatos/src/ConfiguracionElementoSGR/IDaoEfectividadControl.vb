Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for control effectiveness levels as DsEfectividadControl. It reads by company or by
    ''' level id, and the save runs on the caller's IDataBase and returns nothing.
    ''' </summary>
    Public Interface IDaoEfectividadControl

        Function ConsultarEfectividadControl(ByVal idEmpresa As Integer) As DsEfectividadControl
        Function ConsultarEfectividadControlPoridEfectividadControl(ByVal idEfectividadControl As Integer) As DsEfectividadControl
        Sub GuardarEfectividadControl(ByVal efectividad As DsEfectividadControl, ByVal db As IDataBase)

    End Interface
End Namespace
