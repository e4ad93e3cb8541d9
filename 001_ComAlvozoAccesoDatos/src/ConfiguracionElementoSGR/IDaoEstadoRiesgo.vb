Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for risk states: a read per company id and a save of DsEstadoRiesgo on the caller's
    ''' IDataBase.
    ''' </summary>
    Public Interface IDaoEstadoRiesgo

        Function ConsultarEstadoRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsEstadoRiesgo
        Sub GuardarEstadoRiesgo(ByVal estadoRiesgo As DsEstadoRiesgo, ByVal db As IDataBase)

    End Interface
End Namespace
