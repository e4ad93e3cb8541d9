Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Proveedor de membresía del sitio (Membership.ValidateUser del login y del cambio de contraseña):
''' valida contra la tabla Usuario como lo hace el login, por el servicio ConfiguracionEmpresa.
''' La aplicación no usa las demás operaciones de membresía.
''' </summary>
Public Class ProveedorMembresia
    Inherits MembershipProvider

    ''' <summary>
    ''' Backing field for ApplicationName, starting at "/". Only that property reads or writes it,
    ''' and ValidateUser does not use it to scope its lookup.
    ''' </summary>
    Private _applicationName As String = "/"

    ''' <summary>
    ''' El usuario existe, está activo y su contraseña guardada es la contraseña dada encriptada con su login.
    ''' </summary>
    Public Overrides Function ValidateUser(ByVal username As String, ByVal password As String) As Boolean
        ' Gets the configuration service from the locator and asks it for the user with this
        ' login. This is the same lookup the Sesion constructor does, so a user accepted here is
        ' the one whose data the session loads.
        Dim servicioConfiguracionEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsUsuario As DsUsuario = servicioConfiguracionEmpresa.ConsultarUsuarioPorLogin(username)
        ' An unknown login returns no rows and fails at once. When several rows come back, only
        ' the first is examined.
        If dsUsuario.TblUsuario.Count = 0 Then
            Return False
        End If
        Dim usuario As DsUsuario.TblUsuarioRow = dsUsuario.TblUsuario(0)
        ' A null or false active flag, or a null stored password, rejects the user before any
        ' comparison. This keeps a null typed column from being read, which would throw.
        If usuario.IsactivoNull OrElse Not usuario.activo OrElse usuario.IspasswordNull Then
            Return False
        End If
        ' The typed password is encrypted with the username as passed in, not the login read from
        ' the row, and compared by exact string equality. For example, login "ana" with password
        ' "x" succeeds only when the stored password equals Crypto.Encriptar("x", "ana").
        Return usuario.password = Crypto.Encriptar(password, username)
    End Function

    Public Overrides Property ApplicationName() As String
        Get
            Return _applicationName
        End Get
        Set(ByVal value As String)
            _applicationName = value
        End Set
    End Property

    ''' <summary>
    ''' Reported as false, in line with ResetPassword and GetPassword below, which throw.
    ''' </summary>
    Public Overrides ReadOnly Property EnablePasswordReset() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property EnablePasswordRetrieval() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' A fixed value reported through the membership API. ValidateUser counts no failed attempts
    ''' and applies no lockout window itself.
    ''' </summary>
    Public Overrides ReadOnly Property MaxInvalidPasswordAttempts() As Integer
        Get
            Return 3
        End Get
    End Property

    Public Overrides ReadOnly Property MinRequiredNonAlphanumericCharacters() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' A minimum length of 1 and zero required non-alphanumeric characters are only reported;
    ''' ValidateUser checks neither.
    ''' </summary>
    Public Overrides ReadOnly Property MinRequiredPasswordLength() As Integer
        Get
            Return 1
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordAttemptWindow() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Only reports Hashed to callers. The stored value is whatever Crypto.Encriptar produced, and
    ''' ValidateUser compares against it directly.
    ''' </summary>
    Public Overrides ReadOnly Property PasswordFormat() As MembershipPasswordFormat
        Get
            Return MembershipPasswordFormat.Hashed
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordStrengthRegularExpression() As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' No question, answer or e-mail is stored or checked by this provider.
    ''' </summary>
    Public Overrides ReadOnly Property RequiresQuestionAndAnswer() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresUniqueEmail() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Each remaining operation throws NotSupportedException. Any use of the membership API to
    ''' change passwords or to create, delete, find, read, reset, unlock or update users fails at
    ''' runtime; only ValidateUser and the reported settings return values.
    ''' </summary>
    Public Overrides Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Throw New NotSupportedException()
    End Function

    Public Overrides Function ChangePasswordQuestionAndAnswer(ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String) As Boolean
        Throw New NotSupportedException()
    End Function

    Public Overrides Function CreateUser(ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByRef status As MembershipCreateStatus) As MembershipUser
        Throw New NotSupportedException()
    End Function

    Public Overrides Function DeleteUser(ByVal username As String, ByVal deleteAllRelatedData As Boolean) As Boolean
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindUsersByEmail(ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindUsersByName(ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetAllUsers(ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetNumberOfUsersOnline() As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetPassword(ByVal username As String, ByVal answer As String) As String
        Throw New NotSupportedException()
    End Function

    ''' <summary>
    ''' Both GetUser overloads also throw, so Membership.GetUser routed to this provider raises
    ''' NotSupportedException instead of returning Nothing.
    ''' </summary>
    Public Overloads Overrides Function GetUser(ByVal username As String, ByVal userIsOnline As Boolean) As MembershipUser
        Throw New NotSupportedException()
    End Function

    Public Overloads Overrides Function GetUser(ByVal providerUserKey As Object, ByVal userIsOnline As Boolean) As MembershipUser
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetUserNameByEmail(ByVal email As String) As String
        Throw New NotSupportedException()
    End Function

    Public Overrides Function ResetPassword(ByVal username As String, ByVal answer As String) As String
        Throw New NotSupportedException()
    End Function

    Public Overrides Function UnlockUser(ByVal userName As String) As Boolean
        Throw New NotSupportedException()
    End Function

    Public Overrides Sub UpdateUser(ByVal user As MembershipUser)
        Throw New NotSupportedException()
    End Sub

End Class
