' Business-layer manager for users. Its queries go straight to the user data-access object.
' GuardarUsuario enforces a unique login, then either encrypts a new password or carries over the
' stored one. It sets the last-login date, the password-change date and the must-change flag
' according to whether the user is new, is saving their own record, or is being saved by someone
' else. It then stores the user and synchronises the user's study assignments. The database object
' from the locator is passed to the data-access object and closed in Finally. One shared instance
' is created lazily.
Imports ComunesEx = Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio

Namespace GestorConfiguracion
Public Class GestorUsuario
    Private Shared instance As GestorUsuario = Nothing

    Private Sub New()

    End Sub

    Public Shared Function getInstance() As GestorUsuario
        If IsNothing(instance) Then
            instance = New GestorUsuario
        End If
        Return instance
    End Function

    Public Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer) As DsUsuario
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoUsuario = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoUsuario), AccesoDatos.ConfiguracionEmpresa.IDaoUsuario)
        Return dao.ConsultarUsuarioPoridEmpresa(idEmpresa, "")
    End Function

    Public Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As DsUsuario
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoUsuario = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoUsuario), AccesoDatos.ConfiguracionEmpresa.IDaoUsuario)
        Return dao.ConsultarUsuarioPoridUsuario(idUsuario)
    End Function

    Public Function ConsultarUsuarioPorLogin(ByVal login As String) As DsUsuario
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoUsuario = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoUsuario), AccesoDatos.ConfiguracionEmpresa.IDaoUsuario)
        Return dao.ConsultarUsuarioPorLogin(login)
    End Function

    Public Function ConsultarUsuarios(ByVal idUsuario As String, ByVal idEmpresa As String) As DsUsuario
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoUsuario = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoUsuario), AccesoDatos.ConfiguracionEmpresa.IDaoUsuario)
        Return dao.ConsultarUsuarios(idUsuario, idEmpresa)
    End Function

    ''' <summary>
    ''' UsuarioLogin is compared with the saved user's id to choose how the dates and the flag are
    ''' set. Only the first TblUsuario row is processed. The returned value is the id given back by
    ''' the data-access object's save.
    ''' </summary>
    Public Function GuardarUsuario(ByVal Usuario As DsUsuario, ByVal UsuarioLogin As Integer) As Integer
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoUsuario = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoUsuario), AccesoDatos.ConfiguracionEmpresa.IDaoUsuario)
        'Verificar LOGIN del Usuario no se repita
        Dim ds As DsUsuario = dao.ConsultarUsuarioPorLogin(Usuario.TblUsuario(0).login)
        ' Only a login held by a different user id is a conflict, so re-saving a user with its own
        ' login passes.
        If (ds.TblUsuario.Count > 0 AndAlso ds.TblUsuario(0).idUsuario <> Usuario.TblUsuario(0).idUsuario) Then
            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = My.Resources.DescripcionErrores.ErrorLoginUsuarioRepetido
            _exception.agregarError(_error)
            Throw _exception
        End If
        ' A non-empty password is treated as new. For an existing user, ds is reloaded with the
        ' stored row, so the later comparisons see the stored password rather than the login
        ' lookup. The password is then replaced by Crypto.Encriptar's result, with the login as
        ' second argument, and the change date is set to now.
        If Usuario.TblUsuario(0).password <> "" Then
            If Usuario.TblUsuario(0).idUsuario > 0 Then ds = dao.ConsultarUsuarioPoridUsuario(Usuario.TblUsuario(0).idUsuario)
            Usuario.TblUsuario(0).password = ComunesEx.Crypto.Encriptar(Usuario.TblUsuario(0).password, Usuario.TblUsuario(0).login)
            Usuario.TblUsuario(0).fechaUltimoCambioPassword = Date.Now
        Else
            ' An empty password on an existing user copies the stored password and change date, so
            ' the save keeps the current credential. A new user with an empty password gets
            ' nothing copied here.
            If Usuario.TblUsuario(0).idUsuario > 0 Then
                ds = dao.ConsultarUsuarioPoridUsuario(Usuario.TblUsuario(0).idUsuario)
                Usuario.TblUsuario(0).password = ds.TblUsuario(0).password
                Usuario.TblUsuario(0).fechaUltimoCambioPassword = ds.TblUsuario(0).fechaUltimoCambioPassword
            End If
        End If

        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim idusuarioNuevo As Integer
        Try
            ' For a new user, the change date is set back by vencimientoPassword days. With 30,
            ' for example, it lands 30 days before now, and debeCambiarPassword is set to True.
            If Usuario.TblUsuario(0).idUsuario = 0 Then
                Usuario.TblUsuario(0).fechaUltimoLogin = Date.Now
                Usuario.TblUsuario(0).fechaUltimoCambioPassword = Date.Now - TimeSpan.FromDays(Usuario.TblUsuario(0).vencimientoPassword)
                Usuario.TblUsuario(0).debeCambiarPassword = True
            ElseIf Usuario.TblUsuario(0).idUsuario = UsuarioLogin Then
                If Usuario.TblUsuario(0).password <> ds.TblUsuario(0).password Then
                    Usuario.TblUsuario(0).fechaUltimoLogin = Date.Now
                    Usuario.TblUsuario(0).fechaUltimoCambioPassword = Date.Now
                    Usuario.TblUsuario(0).debeCambiarPassword = False
                ElseIf Usuario.TblUsuario(0).password = ds.TblUsuario(0).password Then
                    Usuario.TblUsuario(0).fechaUltimoLogin = ds.TblUsuario(0).fechaUltimoLogin
                    Usuario.TblUsuario(0).fechaUltimoCambioPassword = ds.TblUsuario(0).fechaUltimoCambioPassword
                    Usuario.TblUsuario(0).debeCambiarPassword = False
                End If
            Else
                If Usuario.TblUsuario(0).password <> ds.TblUsuario(0).password Then
                    Usuario.TblUsuario(0).fechaUltimoLogin = Date.Now
                    Usuario.TblUsuario(0).fechaUltimoCambioPassword = Date.Now - TimeSpan.FromDays(Usuario.TblUsuario(0).vencimientoPassword)
                    Usuario.TblUsuario(0).debeCambiarPassword = True
                ElseIf Usuario.TblUsuario(0).password = ds.TblUsuario(0).password Then
                    Usuario.TblUsuario(0).fechaUltimoLogin = ds.TblUsuario(0).fechaUltimoLogin
                    Usuario.TblUsuario(0).fechaUltimoCambioPassword = ds.TblUsuario(0).fechaUltimoCambioPassword
                    Usuario.TblUsuario(0).debeCambiarPassword = False
                End If
            End If

            ' Links are written with the id returned by the save, so a new user's studies attach
            ' to the freshly assigned id.
            idusuarioNuevo = dao.GuardarUsuario(Usuario, db)
            Dim daoUsuario = New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
            ' A selected row inserts a study link with its profile only when none exists for that
            ' company, so an existing link keeps its old profile. An unselected row deletes the
            ' link. These calls use a directly created DaoUsuario, not the locator.
            For Each usuarioEstudio As DsUsuario.TblUsuarioEstudioRow In Usuario.TblUsuarioEstudio.Rows
                If usuarioEstudio.seleccion = True Then
                    Dim ds3 As DataSet = daoUsuario.ConsultarUsuarioEstudio(CStr(idusuarioNuevo), CStr(usuarioEstudio.idEmpresa))
                    If ds3.Tables(0).Rows.Count = 0 Then
                        daoUsuario.InsertarUsuarioEstudio(idusuarioNuevo, usuarioEstudio.idEmpresa, usuarioEstudio.idPerfil, "")
                    End If
                Else
                    daoUsuario.EliminarUsuarioEstudio(idusuarioNuevo, CStr(usuarioEstudio.idEmpresa))
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            db.Close()
        End Try

        Return idusuarioNuevo
    End Function

    Public Function ConsultarPerfiles() As DsPerfil
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoUsuario = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoUsuario), AccesoDatos.ConfiguracionEmpresa.IDaoUsuario)
        Return dao.ConsultarPerfiles()
    End Function

End Class
End Namespace
