Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
Public Interface IaudDaoEtapa
    ''' <summary>
    ''' CargarEtapa and ConsultarEtapaPorid share the same Integer id to DsEtapa signature.
    ''' </summary>
    Function CargarEtapa(ByVal IdEtapa As Integer) As DsEtapa
    Function ConsultarEtapaPorid(ByVal idEtapa As Integer) As DsEtapa
    ''' <summary>
    ''' Takes idEtapa, the same argument as ConsultarEtapaPorid.
    ''' </summary>
    Function ConsultarEtapaPoridEmpresa(ByVal idEtapa As Integer) As DsEtapa
    ''' <summary>
    ''' Save and delete take the caller's IDataBase, while the three lookups take none; the save
    ''' returns Int32.
    ''' </summary>
    Function GuardarEtapa(ByVal Etapa As DsEtapa, ByVal db As IDataBase) As Int32
    Sub EliminarEtapa(ByVal IdEtapa As Integer, ByVal db As IDataBase)

End Interface
End Namespace
