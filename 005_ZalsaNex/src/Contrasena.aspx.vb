#Region " Imports "
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
#End Region

Public Class Contrasena
    Inherits System.Web.UI.Page

#Region "Page Events"
    ''' <summary>
    ''' On first load only, the login name is filled from the user found by the IdUsuario query
    ''' value, the error labels are hidden, and the menu and breadcrumb are built. Postbacks keep
    ''' these values through view state. The lookup is expected to return at least one row.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim DaoUsuario As New DaoUsuario
            Dim DatosUsuario As DataSet = DaoUsuario.ConsultarUsuarioPorId(Request.Item("IdUsuario"))
            Me.lgnLogin.UserName = CStr(DatosUsuario.Tables(0).Rows(0).Item("login"))

            'Limpiar mensajes de error si cargo la página de nuevo
            Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
            lblError.Visible = False
            Dim lblErrorActivo As Label = CType(lgnLogin.FindControl("lblErrorActivo"), Label)
            lblErrorActivo.Visible = False
            Dim lblErrorNumero As Label = CType(lgnLogin.FindControl("lblErrorNumero"), Label)
            lblErrorNumero.Visible = False
            Dim lblErrorCambioPassword As Label = CType(lgnLogin.FindControl("lblErrorCambioPassword"), Label)
            lblErrorCambioPassword.Visible = False

            'La pagina puede venir despues de un cambio de clave desde la pagina de perfil
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
            End If

            Dim cm As EncabezadoAudap = Me.Master
            ' Apuntador is the query string handed to the menu and breadcrumb links so that they
            ' carry the company and the user forward.
            Dim Apuntador As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            cm.CargarMenu("0401", 0, Apuntador, 0, lblIdEmpresa.Text)
            cm.RutaPagina("040102", Apuntador)
        End If
    End Sub
#End Region

#Region "NegocioMethods"
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim Negocio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa = Negocio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = DsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
#End Region

#Region "Control Events"

    ''' <summary>
    ''' ValidacionPostLogin runs first. It checks the current password and, when the new-password
    ''' row is shown, stores the new password. In that case the Membership check below uses the new
    ''' password, so it passes only if the save went through. If Authenticated stays false, the
    ''' Login control raises LoginError.
    ''' </summary>
    Protected Sub lgnLogin_Authenticate(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.AuthenticateEventArgs) Handles lgnLogin.Authenticate
        If ValidacionPostLogin() = False Then
            Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
            lblError.Visible = True
        End If

        Dim nuevoPassword1 As TextBox = CType(Me.lgnLogin.FindControl("txtNuevoPassword1"), TextBox)
        Dim idDatosUsuario As HtmlControls.HtmlTable = CType(Me.lgnLogin.FindControl("idDatosUsuario"), HtmlControls.HtmlTable)

        ' Which password is checked depends on the same row visibility that ValidacionPostLogin
        ' tests, so both methods always act on the same case.
        If idDatosUsuario.FindControl("trNuevoPassword1").Visible Then
            e.Authenticated = Membership.ValidateUser(lgnLogin.UserName, nuevoPassword1.Text)
        Else
            e.Authenticated = Membership.ValidateUser(lgnLogin.UserName, lgnLogin.Password)
        End If

        If e.Authenticated Then
            ' The cookie is non-persistent, so it lasts only for the browser session before the
            ' user is sent back to Login.aspx.
            FormsAuthentication.SetAuthCookie(lgnLogin.UserName, False)
            Response.Redirect("~/Login.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the login is unknown, when the current password does not match, or when
    ''' saving fails. It redirects away for an inactive user or for a new password with no digit.
    ''' Otherwise it returns True, whether or not a new password was saved.
    ''' </summary>
    Private Function ValidacionPostLogin() As Boolean

        Dim ConfiguracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosUsuario As DsUsuario = ConfiguracionEmpresa.ConsultarUsuarioPorLogin(Me.lgnLogin.UserName)
        Dim validaCaracteres As Boolean

        If datosUsuario.TblUsuario.Count = 0 Then
            Return False
        End If

        'Se valida si el estado del usario esta activo
        'Si es no tenemos que direccionar para que solo pueda validar el estado en pantalla
        If datosUsuario.TblUsuario(0).activo = False Then
            Response.Redirect("Login.aspx?Error=1")
        End If

        ' The stored value is compared with the typed current password, which is encrypted
        ' together with the login name, so the match depends on both.
        If datosUsuario.TblUsuario(0).password = Crypto.Encriptar(Me.lgnLogin.Password, Me.lgnLogin.UserName) Then

        Else
            Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
            lblError.Visible = True
            Return False
        End If

        Dim nuevoPassword1 As TextBox = CType(Me.lgnLogin.FindControl("txtNuevoPassword1"), TextBox)
        Dim idDatosUsuario As HtmlControls.HtmlTable = CType(Me.lgnLogin.FindControl("idDatosUsuario"), HtmlControls.HtmlTable)

        ' When the new-password row is hidden, nothing is changed and the method returns True
        ' after the password match.
        If idDatosUsuario.FindControl("trNuevoPassword1").Visible Then

            ' A user with no expiry value gets 30 before the row is saved.
            If datosUsuario.TblUsuario(0).IsvencimientoPasswordNull = True Then
                datosUsuario.TblUsuario(0).vencimientoPassword = 30
            Else
                datosUsuario.TblUsuario(0).vencimientoPassword = datosUsuario.TblUsuario(0).vencimientoPassword
            End If

            Dim pass As String = nuevoPassword1.Text
            Dim caracter As String
            ' validaCaracteres becomes True as soon as any character parses as a digit. For
            ' example, "abc1" passes and "abcd" does not.
            For Each caracter In pass
                Dim outputNumber As Integer
                If Integer.TryParse(caracter, outputNumber) Then
                    validaCaracteres = True
                End If
            Next
            Try
                If validaCaracteres = False Then
                    ' Without a digit, the page is reloaded for the same user and the typed values
                    ' are discarded.
                    Response.Redirect("Contrasena.aspx?idUsuario=" & Request("idUsuario"))
                    Return True
                End If
                datosUsuario.TblUsuario(0).password = nuevoPassword1.Text
                ' The user id for the save comes from the query string. A non-numeric value makes
                ' CInt throw, which the Catch turns into False.
                ConfiguracionEmpresa.GuardarUsuario(datosUsuario, CInt(Request("idUsuario")))
            Catch
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' This method its called when the login process fails, due to wrong user or password.
    ''' This is the event error from Login control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub lgnLogin_LoginError(ByVal sender As Object, ByVal e As System.EventArgs) Handles lgnLogin.LoginError
        Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
        lblError.Visible = True
    End Sub
#End Region

End Class
