' Declares DsUsuario storage by id, company or login, a save that also takes a separate user id, a
' delete, and reads of DsPerfil profiles and DsSesionEmpresa session data.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
Public Interface IaudDaoUsuario
    Function GuardarUsuario(ByVal Usuario As DsUsuario, ByVal db As IDataBase) As Int32
    ''' <summary>
    ''' Takes an idUsuario besides the set and returns an Int32, like GuardarUsuario.
    ''' </summary>
    Function GuardarUsuarioAuditoria(ByVal idUsuario As Integer, ByVal Usuario As DsUsuario, ByVal db As IDataBase) As Int32
    Function ConsultarUsuarios() As DsUsuario
    Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As DsUsuario
    Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer) As DsUsuario
    Function ConsultarUsuarioPorLogin(ByVal login As String) As DsUsuario
    Sub EliminarUsuario(ByVal id As Integer, ByVal db As IDataBase)
    Function ConsultarPerfiles() As DsPerfil
    Function DatosSesionEmpresa() As DsSesionEmpresa
End Interface
End Namespace
