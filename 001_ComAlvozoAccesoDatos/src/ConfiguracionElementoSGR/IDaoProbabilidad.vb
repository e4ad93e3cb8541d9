Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for probability levels: a read per company id and a save of DsProbabilidad on the
    ''' caller's IDataBase.
    ''' </summary>
    Public Interface IDaoProbabilidad

        Function ConsultarProbabilidadPoridEmpresa(ByVal idEmpresa As Integer) As DsProbabilidad
        Sub GuardarProbabilidad(ByVal probabilidad As DsProbabilidad, ByVal db As IDataBase)

    End Interface
End Namespace
