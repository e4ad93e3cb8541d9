Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    ''' <summary>
    ''' ConsultarCambiosEnTabla receives its parameters in a DsConsultaCambios and returns an
    ''' untyped DataSet, whose tables have no compile-time schema.
    ''' </summary>
    Public Interface IDaoRastrosCambios

        ''' <summary>
        ''' Metodo para obtener los cambios de una tabla de Configuracion de Empresa
        ''' </summary>
        ''' <param name="parametrosConsultaCambios"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ConsultarCambiosEnTabla(ByVal parametrosConsultaCambios As DsConsultaCambios) As DataSet

    End Interface
End Namespace
