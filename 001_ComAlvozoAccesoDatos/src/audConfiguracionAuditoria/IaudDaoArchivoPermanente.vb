' Declares load, lookup, save and delete of DsReqArchivoPermanente sets; every read takes a single
' Integer, the save returns an Int32, and save and delete take the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
Public Interface IaudDaoArchivoPermanente
    Function CargarArchivoPermanente(ByVal IdAuditor As Integer) As DsReqArchivoPermanente
    Function ConsultarArchivoPermanentePorid(ByVal idAuditor As Integer) As DsReqArchivoPermanente
    Function ConsultarArchivoPermanentePoridEmpresa(ByVal idAuditor As Integer) As DsReqArchivoPermanente
    Function GuardarArchivoPermanente(ByVal Pasos As DsReqArchivoPermanente, ByVal db As IDataBase) As Int32
    Sub EliminarArchivoPermanente(ByVal IdAuditor As Integer, ByVal db As IDataBase)

End Interface
End Namespace
