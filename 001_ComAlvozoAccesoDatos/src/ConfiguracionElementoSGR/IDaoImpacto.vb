Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for impact levels as DsImpacto. There are two reads per company id and a save on
    ''' the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoImpacto

        Function ConsultarImpacto(ByVal idEmpresa As Integer) As DsImpacto
        ''' <summary>
        ''' Same parameter and return type as ConsultarImpacto; only the name distinguishes the two
        ''' reads.
        ''' </summary>
        Function ConsultarImpactoDescendiente(ByVal idEmpresa As Integer) As DsImpacto
        Sub GuardarImpacto(ByVal impacto As DsImpacto, ByVal db As IDataBase)

    End Interface
End Namespace
