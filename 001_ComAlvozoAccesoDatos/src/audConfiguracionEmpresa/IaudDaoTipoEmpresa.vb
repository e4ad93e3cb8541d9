Imports Com.Alvozo.LogicaNegocio
Namespace audConfiguracionEmpresa
Public Interface IaudDaoTipoEmpresa
    Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal IdTipoEmpresa As Integer) As DsTipoEmpresa
    ''' <summary>
    ''' Only this member takes the caller's IDataBase; it returns Int32.
    ''' </summary>
    Function GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa, ByVal db As IDataBase) As Int32
    ''' <summary>
    ''' Looks up by a name String, where ConsultarTipoEmpresasPoridTipoEmpresa takes an Integer id;
    ''' both return DsTipoEmpresa.
    ''' </summary>
    Function ConsultarTipoEmpresasPornombreTipoEmpresa(ByVal nombreTipoEmpresa As String) As DsTipoEmpresa
    ''' <summary>
    ''' Takes no arguments, so no id filters it.
    ''' </summary>
    Function ConsultarTipoEmpresa() As DsTipoEmpresa
End Interface
End Namespace
