Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for treatment alternatives: one read per company id, and one save of
    ''' DsAlternativaTratamiento that returns nothing and runs on the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoAlternativaTratamiento

        Function ConsultarAlternativaTratamientoPoridEmpresa(ByVal idEmpresa As Integer) As DsAlternativaTratamiento
        Sub GuardarAlternativaTratamiento(ByVal alternativa As DsAlternativaTratamiento, ByVal db As IDataBase)

    End Interface
End Namespace
