Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Usuario</c>
    Public Interface IDaoUsuario

        Function GuardarUsuario(ByVal Usuario As DsUsuario, ByVal db As IDataBase) As Integer

        ''' <summary>
        ''' Both ids are Strings here, unlike the Integer ids taken by the other members.
        ''' </summary>
        Function ConsultarUsuarios(ByVal idUsuario As String, ByVal idEmpresa As String) As DsUsuario

        Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As DsUsuario

        ''' <summary>
        ''' Nombre is optional and defaults to the empty string.
        ''' </summary>
        Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer, Optional ByVal Nombre As String = "") As DsUsuario

        Function ConsultarUsuarioPorLogin(ByVal login As String) As DsUsuario

        Sub EliminarUsuario(ByVal id As Integer, ByVal db As IDataBase)

        Function ConsultarPerfiles() As DsPerfil

    End Interface
End Namespace
