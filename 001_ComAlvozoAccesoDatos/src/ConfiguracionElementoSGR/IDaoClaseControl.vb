Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for control classes: read all for a company id, or save a DsClaseControl on the
    ''' caller's IDataBase with no value returned.
    ''' </summary>
    Public Interface IDaoClaseControl

        Function ConsultarClaseControlPoridEmpresa(ByVal idEmpresa As Integer) As DsClaseControl
        Sub GuardarClaseControl(ByVal clase As DsClaseControl, ByVal db As IDataBase)

    End Interface
End Namespace
