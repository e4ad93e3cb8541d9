' Declares one query that takes DsConsultaCambios parameters and returns change records as an
' untyped DataSet.
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    Public Interface IDaoRastrosCambiosEGR

        Function ConsultarCambiosEnTablaEnEGR(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet

    End Interface
End Namespace
