' Declares access to company types returned as DsTipoEmpresa, by id, by name or as a parameterless
' list. The save takes the caller's IDataBase and returns an Integer.
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>TipoEmpresa</c>
    Public Interface IDaoTipoEmpresa

        Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal IdTipoEmpresa As Integer) As DsTipoEmpresa

        Function GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa, ByVal db As IDataBase) As Integer

        Function ConsultarTipoEmpresasPornombreTipoEmpresa(ByVal nombreTipoEmpresa As String) As DsTipoEmpresa

        Function ConsultarTipoEmpresa() As DsTipoEmpresa

    End Interface
End Namespace
