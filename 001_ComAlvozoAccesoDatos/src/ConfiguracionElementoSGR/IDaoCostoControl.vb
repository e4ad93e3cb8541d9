Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for control costs and cost ranges, all as DsCostoControl. Only
    ''' GuardarRangoCostoControl takes an IDataBase, and it returns nothing.
    ''' </summary>
    Public Interface IDaoCostoControl

        ''' <summary>
        ''' Takes no company id, unlike the range reads below, which each take one.
        ''' </summary>
        Function ConsultarCostoControles() As DsCostoControl
        Function ConsultarDatosCostoControl(ByVal idFactorCostoControl As Integer) As DsCostoControl
        Function ConsultarRangoCostoControlPoridEmpresa(ByVal idEmpresa As Integer) As DsCostoControl
        ''' <summary>
        ''' Looks up a range by its two Decimal bounds within one company. The Decimal type keeps
        ''' the bounds exact.
        ''' </summary>
        Function ConsultarRangoCostoControlPoridEmpresaAndValorInicialAndValorFinal(ByVal idEmpresa As Integer, ByVal valorInicial As Decimal, ByVal valorFinal As Decimal) As DsCostoControl
        Sub GuardarRangoCostoControl(ByVal costo As DsCostoControl, ByVal db As IDataBase)

    End Interface
End Namespace
