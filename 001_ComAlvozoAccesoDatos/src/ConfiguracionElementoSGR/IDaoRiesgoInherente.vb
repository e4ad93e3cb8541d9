Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for inherent-risk entries as DsRiesgoInherente, with a save on the caller's
    ''' IDataBase.
    ''' </summary>
    Public Interface IDaoRiesgoInherente

        ''' <summary>
        ''' Keys on probability and impact ids. The next member keys instead on the Integer values
        ''' of probability and impact within one company.
        ''' </summary>
        Function ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto(ByVal idProbabilidad As Integer, ByVal idImpacto As Integer) As DsRiesgoInherente
        Function ConsultarRiesgoInherentePoridEmpresaAndValorProbabilidadAndValorImpacto(ByVal idEmpresa As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsRiesgoInherente
        Function ConsultarRiesgoInherentePoridEmpresa(ByVal idEmpresa As Integer) As DsRiesgoInherente
        Sub GuardarRiesgoInherente(ByVal riesgo As DsRiesgoInherente, ByVal db As IDataBase)

    End Interface
End Namespace
