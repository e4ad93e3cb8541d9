Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    Public Interface IDaoImpacto

        Function ConsultarImpacto(ByVal idEmpresa As Integer) As DsImpacto

    End Interface
End Namespace
