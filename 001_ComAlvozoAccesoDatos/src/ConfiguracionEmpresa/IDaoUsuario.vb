Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Usuario</c>
    Public Interface IDaoUsuario

        ''' <summary>
        ''' Declares the user data-access contract: writing and deleting users, typed and untyped
        ''' user queries, profile and permission lookups, user-to-estudio links, and subscriber
        ''' access. Only GuardarUsuario and EliminarUsuario take an IDataBase from the caller. The
        ''' other members take only keys, so implementations must get their own connection.
        ''' Identifiers appear as Integer in some members and String in others, so callers may need
        ''' to convert them.
        ''' </summary>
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

        Function ConsultarUsuarioPorCedula(ByVal cedula As String) As DataSet
        ''' <summary>
        ''' Here idEmpresa is a String, while InsertarUsuarioEstudio and ActualizarUsuarioEstudio
        ''' take it as an Integer.
        ''' </summary>
        Function EliminarUsuarioEstudio(ByVal idUsuario As Integer, ByVal idEmpresa As String) As Integer
        Function InsertarUsuarioEstudio(ByVal idUsuario As Integer, ByVal idEmpresa As Integer, ByVal idPerfil As Integer, ByVal idEstudio As String) As Integer
        ''' <summary>
        ''' The row is identified by idUsuarioEstudio, not by idUsuario.
        ''' </summary>
        Function ActualizarUsuarioEstudio(ByVal idUsuarioEstudio As Integer, ByVal idEmpresa As Integer, ByVal idPerfil As Integer, ByVal idEstudio As String) As Integer
        Function ConsultarUsuarioEstudio(ByVal idUsuario As String, ByVal idEmpresa As String, ByVal idPerfil As String) As System.Data.DataSet
        Function PermisoUsuario(ByVal idUsuario As Integer) As DsPermisoUsuario
        Function PerfilUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
        ''' <summary>
        ''' This overload of the three-argument ConsultarUsuarioEstudio drops idPerfil, so the
        ''' number of arguments selects the overload.
        ''' </summary>
        Function ConsultarUsuarioEstudio(ByVal idUsuario As String, ByVal idEmpresa As String) As System.Data.DataSet
        Function ConsultarUsuarioPorId(ByVal idUsuario As String) As System.Data.DataSet
        Function ConsultarUsuarioyCargoPorId(ByVal idUsuario As String) As System.Data.DataSet
        Function ConsultarSuscriptor(ByVal usuario As String) As System.Data.DataSet
        ''' <summary>
        ''' As a Sub, it returns no result or count to the caller.
        ''' </summary>
        Sub AgragaSuscripcionAcceso(ByVal idSuscriptor As Integer, ByVal pc As String)
    End Interface
End Namespace
