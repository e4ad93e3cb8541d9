Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for treatment effectiveness levels: a read per company id and a save of
    ''' DsEfectividadTratamiento on the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoEfectividadTratamiento

        Function ConsultarEfectividadTratamientoPoridEmpresa(ByVal idEmpresa As Integer) As DsEfectividadTratamiento
        Sub GuardarEfectividadTratamiento(ByVal efectividad As DsEfectividadTratamiento, ByVal db As IDataBase)

    End Interface
End Namespace
