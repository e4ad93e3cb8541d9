Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for residual-risk manageability levels: a read per company id and a save of
    ''' DsManejabilidadRiesgoResidual on the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoManejabilidadRiesgoResidual

        Function ConsultarManejabilidadRiesgoResidualPoridEmpresa(ByVal idEmpresa As Integer) As DsManejabilidadRiesgoResidual
        Sub GuardarManejabilidadRiesgoResidual(ByVal manejabilidad As DsManejabilidadRiesgoResidual, ByVal db As IDataBase)

    End Interface
End Namespace
