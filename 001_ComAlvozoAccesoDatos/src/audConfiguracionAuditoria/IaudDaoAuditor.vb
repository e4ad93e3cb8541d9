' Declares load, lookup, save and delete of DsAuditor sets, with each read keyed by one Integer
' and the save and delete run on the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
Public Interface IaudDaoAuditor
    Function CargarAuditor(ByVal IdAuditor As Integer) As DsAuditor
    Function ConsultarAuditorPorid(ByVal idAuditor As Integer) As DsAuditor
    Function ConsultarAuditorPoridEmpresa(ByVal idAuditor As Integer) As DsAuditor
    Function GuardarAuditor(ByVal Pasos As DsAuditor, ByVal db As IDataBase) As Int32
    Sub EliminarAuditor(ByVal IdAuditor As Integer, ByVal db As IDataBase)

End Interface
End Namespace
