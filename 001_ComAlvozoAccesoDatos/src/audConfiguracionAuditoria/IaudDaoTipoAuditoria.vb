Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
Public Interface IaudDaoTipoAuditoria
    Function ConsultarTipoAuditoriaPorid(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria
    ''' <summary>
    ''' Save and delete take the caller's IDataBase; the lookup does not.
    ''' </summary>
    Function GuardarTipoAuditorias(ByVal TipoAuditoria As DsTiposAuditoria, ByVal db As IDataBase) As Int32
    Sub EliminarTipoAuditoria(ByVal IdTipoAuditoria As Integer, ByVal db As IDataBase)

End Interface
End Namespace
