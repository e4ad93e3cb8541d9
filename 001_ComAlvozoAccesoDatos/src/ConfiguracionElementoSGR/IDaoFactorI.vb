Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for impacted-factor records as DsFactorImpactado, read by factor id, company or
    ''' description. GuardarFactorImpactado returns an Integer, and only the save and
    ''' EliminarFactorImpactado take an IDataBase.
    ''' </summary>
    Public Interface IDaoFactorI

        Function ConsultarFactorImpactadoPoridFactorImpactado(ByVal idFactorImpactado As Integer) As DsFactorImpactado
        Function ConsultarFactorImpactadoPoridEmpresa(ByVal idEmpresa As Integer) As DsFactorImpactado
        Function ConsultarFactorImpactadoPoridEmpresaAnddescripcionFactor(ByVal idEmpresa As Integer, ByVal descripcionFactor As String) As DsFactorImpactado
        Function GuardarFactorImpactado(ByVal factorImpactado As DsFactorImpactado, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Integer result for one factor id, read without the IDataBase that
        ''' EliminarFactorImpactado uses.
        ''' </summary>
        Function ContarFactorImpactadoEnEstudioAmenaza(ByVal id As Integer) As Integer
        Sub EliminarFactorImpactado(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
