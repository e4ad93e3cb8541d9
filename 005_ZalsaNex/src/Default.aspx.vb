Imports System.Web.Security
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Com.Alvozo
Imports Com.Alvozo.Comunes

''' <summary>
''' Login page: its handlers check the user against the user service, handle forced or requested
''' password changes, track failed attempts, record licensed sessions and redirect by profile.
''' Page_Load reads the Error query value, ValidacionPostLogin may redirect back here with Error=1,
''' 2 or 3, and lgnLogin_Authenticate combines that validation with Membership.ValidateUser.
''' </summary>
Public Class Login
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the parsed attempt count only while a request runs; the running count lives in
    ''' lblNumeroIntentos.Text, which keeps its value across postbacks.
    ''' </summary>
    Private numeroIntentosInvalidos As Integer 'número de intentos fallidos de login.
    ''' <summary>
    ''' Load runs before lgnLogin raises Authenticate, so the visibility of the new-password rows
    ''' set here is what lgnLogin_Authenticate and ValidacionPostLogin read to choose which password
    ''' to check.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tb As HtmlTable
        ' The three error labels start hidden; only the label that matches the Error query value
        ' is shown again below.
        Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
        lblError.Visible = False

        Dim lblErrorActivo As Label = CType(lgnLogin.FindControl("lblErrorActivo"), Label)
        lblErrorActivo.Visible = False

        Dim lblErrorNumero As Label = CType(lgnLogin.FindControl("lblErrorNumero"), Label)
        lblErrorNumero.Visible = False


        If Request.Item("Error") = "1" Then
            lblErrorActivo.Visible = True
        End If

        tb = CType(lgnLogin.FindControl("idDatosUsuario"), HtmlTable)
        tb.FindControl("trNuevoPassword1").Visible = False
        tb.FindControl("trNuevoPassword2").Visible = False

        Dim lblErrorCambioPassword As Label = CType(lgnLogin.FindControl("lblErrorCambioPassword"), Label)


        lblErrorCambioPassword.Visible = False

        ' Error=2 (password expired) and Error=3 (new password had no digit) both show the
        ' new-password rows, so the next submit is treated as a password change.
        If Request.Item("Error") = "2" Then
            lblErrorCambioPassword.Visible = True
            tb.FindControl("trNuevoPassword1").Visible = True
            tb.FindControl("trNuevoPassword2").Visible = True

        End If

        If Request.Item("Error") = "3" Then
            lblErrorNumero.Visible = True
            tb.FindControl("trNuevoPassword1").Visible = True
            tb.FindControl("trNuevoPassword2").Visible = True

        End If

    End Sub

    Protected Sub lgnLogin_Authenticate(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.AuthenticateEventArgs) Handles lgnLogin.Authenticate

        ' ValidacionPostLogin runs first and may end the request with a redirect; its result is
        ' combined with the membership check below.
        Dim validacionCorrecta As Boolean = ValidacionPostLogin()
        If Not validacionCorrecta Then
            Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
            lblError.Visible = True
        End If

        Dim nuevoPassword1 As TextBox

        nuevoPassword1 = CType(lgnLogin.FindControl("txtNuevoPassword1"), TextBox)
        Dim tb As HtmlTable
        tb = CType(lgnLogin.FindControl("idDatosUsuario"), HtmlTable)
        ' During a password change, ValidacionPostLogin has already saved the new password, so the
        ' membership check uses the new password text.
        If tb.FindControl("trNuevoPassword1").Visible = True Then
            e.Authenticated = Membership.ValidateUser(lgnLogin.UserName, nuevoPassword1.Text) AndAlso validacionCorrecta
        Else
            e.Authenticated = Membership.ValidateUser(lgnLogin.UserName, lgnLogin.Password) AndAlso validacionCorrecta
        End If
        If Not e.Authenticated Then
            ' Validation may have stored session data even though the membership check failed, so
            ' it is removed here.
            Session.Remove(WebCambios.DATOS_SESION)
            Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
            lblError.Visible = True

            ' Counter example: empty text becomes 1; "2" is parsed and becomes "3", which disables
            ' the login control and writes a script that closes the window.
            If lblNumeroIntentos.Text = "" Then
                lblNumeroIntentos.Text = 1
            Else
                numeroIntentosInvalidos = Convert.ToInt32(lblNumeroIntentos.Text)
                lblNumeroIntentos.Text = numeroIntentosInvalidos + 1
            End If

            If lblNumeroIntentos.Text = "3" Then
                lgnLogin.Enabled = False
                Response.Write("<script> window.close(); </script>")
            End If

        Else
            ' Non-persistent forms cookie; the subscriber visit and redirect then rely on the
            ' session data stored by ValidacionPostLogin.
            System.Web.Security.FormsAuthentication.SetAuthCookie(lgnLogin.UserName, False)
            AgregarVisitaSuscriptor()
            RedirigirPostValidacion()
        End If

    End Sub

    Private Sub AgregarVisitaSuscriptor()
        ' Visits are recorded only in ModoConsultaWeb mode, and only when the login matches a
        ' subscriber row; the first row's idSuscriptor is saved with the client address.
        Dim listaSesionesLicencia As ListaSesiones = ListaSesiones.getInstance
        If listaSesionesLicencia.ObtenerModoLicencia() = ListaSesiones.ModoLicencia.ModoConsultaWeb Then
            Dim adu As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
            Dim ds As DataSet = adu.ConsultarSuscriptor(lgnLogin.UserName)
            If ds.Tables(0).Rows.Count > 0 Then
                adu.AgragaSuscripcionAcceso(CInt(ds.Tables(0).Rows(0)("idSuscriptor")), Me.Request.UserHostAddress)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns False for an unknown login or a wrong password, which shows lblError. Redirects
    ''' instead for an inactive user (Error=1), a new password without a digit (Error=3) or an
    ''' expired password (Error=2). On success it builds the Sesion, applies the license limit,
    ''' stores the Sesion in Session and returns True.
    ''' </summary>
    Private Function ValidacionPostLogin() As Boolean

        Dim varDsUsuario As LogicaNegocio.DsUsuario
        Dim servicioConfiguracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa =
            CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        varDsUsuario = servicioConfiguracionEmpresa.ConsultarUsuarioPorLogin(lgnLogin.UserName)

        'validacion de login
        If varDsUsuario.TblUsuario.Count = 0 Then
            Return False
        End If
        If varDsUsuario.TblUsuario(0).activo = False Then
            Response.Redirect("Login.aspx?Error=1")
        End If
        ' The stored password is compared with Crypto.Encriptar of the typed password, keyed by
        ' the user name.
        If varDsUsuario.TblUsuario(0).password <> Crypto.Encriptar(lgnLogin.Password, lgnLogin.UserName) Then
            Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
            lblError.Visible = True
            Return False
        End If


        'Validar cambio de clave
        Dim nuevoPassword1 As TextBox
        nuevoPassword1 = CType(lgnLogin.FindControl("txtNuevoPassword1"), TextBox)
        Dim tb As HtmlTable
        tb = CType(lgnLogin.FindControl("idDatosUsuario"), HtmlTable)
        If tb.FindControl("trNuevoPassword1").Visible = True Then
            'validar cambio de contraseña. 
            'validar si vencimientoPassword llego como null
            If varDsUsuario.TblUsuario(0).IsvencimientoPasswordNull Then
                varDsUsuario.TblUsuario(0).vencimientoPassword = 30
            Else
                varDsUsuario.TblUsuario(0).vencimientoPassword = varDsUsuario.TblUsuario(0).vencimientoPassword
            End If

            Dim s As String
            Dim j As Integer
            Dim Numerico As Boolean

            'Determina si el Password tiene números 
            s = nuevoPassword1.Text
            ' Each character is tried as an integer; one digit is enough. For example, "clave7"
            ' passes and "clave" redirects with Error=3.
            For Each Caracter As String In s
                If Integer.TryParse(Caracter, j) Then
                    Numerico = True

                End If

            Next

            ' Response.Redirect ends the request by throwing ThreadAbortException. It is rethrown
            ' so the redirect is not caught by the general Catch, which would return False.
            Try
                If Not Numerico Then
                    Response.Redirect("Login.aspx?Error=3&Login=" & lgnLogin.UserName)
                Else
                    varDsUsuario.TblUsuario(0).password = nuevoPassword1.Text
                    servicioConfiguracionEmpresa.GuardarUsuario(varDsUsuario, varDsUsuario.TblUsuario(0).idUsuario)
                End If

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch
                Return False
            End Try
        End If


        ' Runs after any password change has been saved, so a just-changed password is checked
        ' against the updated row.
        If Me.DebeCambiarPassword(varDsUsuario) Then Response.Redirect("Login.aspx?Error=2&Login=" & lgnLogin.UserName)

        Dim ip As String = Request.UserHostAddress
        Dim sistema As New Sesion(lgnLogin.UserName, ip)

        Dim listaSesionesLicencia As ListaSesiones = ListaSesiones.getInstance

        ' In licensing mode, a session over the key's limit is sent to LimiteSesionesAlcanzado,
        ' and Licenciar runs only when the limit allows this session.
        If listaSesionesLicencia.ObtenerModoLicencia() = ListaSesiones.ModoLicencia.ModoLicenciamiento Then
            If Not LimiteLicencias(sistema) Then
                Response.Redirect("Public/LimiteSesionesAlcanzado.aspx")
            End If

            ManejadorLlave.Licenciar()
        End If
        ' Must be stored before returning True, because RedirigirPostValidacion reads this Sesion
        ' for the user, company and profile ids.
        Session.Add(WebCambios.DATOS_SESION, sistema)

        ' Registration in ListaSesiones depends only on its own capacity check; failing it does
        ' not block the login.
        If listaSesionesLicencia.AlcanzaLicenciaParaRegistrarSesion(sistema) Then
            listaSesionesLicencia.RegistrarSesion(sistema)
        End If

        Return True
    End Function

    Private Sub RedirigirPostValidacion()
        Dim vSesion As Sesion
        Dim _IdUsuario As Integer
        ' Reads the Sesion that ValidacionPostLogin stored; it must be present when this runs.
        vSesion = CType(Session.Item(WebCambios.DATOS_SESION), Sesion)
        _IdUsuario = vSesion.IdUsuario

        ' Sends the user to the company list with the user id in the query string.
        Response.Redirect("Configuracion/ListarEmpresas.aspx?idUsuario=" & _IdUsuario)

        Response.Redirect("Configuracion/ListarEmpresas.aspx?IdEmpresa=" & vSesion.IdEmpresa)

        If vSesion.IdPerfil = 1 Then
            Response.Redirect("Configuracion/ListarEmpresas.aspx")
        ElseIf vSesion.IdPerfil = 2 Then
            Response.Redirect("Configuracion/ListarEmpresas.aspx?IdEmpresa=" & vSesion.IdEmpresa)

        ElseIf vSesion.IdPerfil = 3 Then
            Response.Redirect("Configuracion/ListarEstudios.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 6 Then
            Response.Redirect("Configuracion/ListarEmpresas.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 4 Then
            Response.Redirect("Configuracion/ListarEstudios.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 5 Then
            Response.Redirect("ConsolidadoRiesgo/SeleccionVistaConsolidadoRiesgo.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 7 Then
            Response.Redirect("RERO/PaginaRERO.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 8 Then
            Response.Redirect("RERO/PaginaRERO.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 9 Then
            Response.Redirect("BCP/PaginaPrincipalBCP.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 10 Then
            Response.Redirect("BCP/ResponderGuiaBcp.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 11 Then
            Response.Redirect("Configuracion/ListarEmpresas.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        ElseIf vSesion.IdPerfil = 12 Then
            Response.Redirect("PlaneacionAuditoria/PaginaPrincipalAuditoria.aspx?IdEmpresa=" & vSesion.IdEmpresa)
        End If
    End Sub

    ''' <summary>
    ''' Shows the generic error label whenever the Login control reports a failed login.
    ''' </summary>
    Protected Sub lgnLogin_LoginError(ByVal sender As Object, ByVal e As System.EventArgs) Handles lgnLogin.LoginError
        Dim lblError As Label = CType(lgnLogin.FindControl("lblError"), Label)
        lblError.Visible = True
    End Sub

    ''' <summary>
    ''' Users with profile 14 or 6 never need a change; a null profile is treated as not exempt.
    ''' Otherwise the deadline is the last change date plus the expiry in days (null counts as 0).
    ''' For example, a change 40 days ago with a 30-day expiry gives a deadline 10 days ago, so it
    ''' returns True.
    ''' </summary>
    Private Function DebeCambiarPassword(ByVal usuario As LogicaNegocio.DsUsuario) As Boolean

        Dim vPerfil As Integer = 0
        If Not usuario.TblUsuario(0).IsidPerfilNull Then
            vPerfil = usuario.TblUsuario(0).idPerfil
        End If

        If usuario.TblUsuario(0).IsidPerfilNull() Or (vPerfil <> 14 And vPerfil <> 6) Then
            Dim fechaUltimoCambioPassword As Date = usuario.TblUsuario(0).fechaUltimoCambioPassword
            Dim vencimientoPassword As Integer = If(usuario.TblUsuario(0).IsvencimientoPasswordNull,
                                          0, usuario.TblUsuario(0).vencimientoPassword)
            Dim fechaLimiteCambioPassword As Date = fechaUltimoCambioPassword + TimeSpan.FromDays(vencimientoPassword)
            If fechaLimiteCambioPassword < Date.Now Then
                Return True
            Else
                Return False

            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns False when the license call returns nonzero, when the integer read fails, or when
    ''' the shared session table already holds as many rows as the value read. For example, a limit
    ''' of 5 with 5 rows returns False. Otherwise it adds a row for this session and returns True.
    ''' </summary>
    Private Function LimiteLicencias(ByVal Ingreso As Sesion) As Boolean
        Dim Numero_de_llaves As Integer
        Dim f As New SentinelKey
        Dim SLicense As New SentinelKeysLicense

        Numero_de_llaves = 0
        SLicense.Initialize_SOFTWARE_KEY()

        If (f.SFNTGetLicense(Convert.ToUInt32("E43E29D4", 16), SLicense.SOFTWARE_KEY, 20254, 32) <> 0) Then
            Numero_de_llaves = 0
            Return False
        End If

        If ((f.SFNTReadInteger(88, Numero_de_llaves) = 0) AndAlso Global_asax.rsUsuario.Tables(0).Rows.Count < Numero_de_llaves) Then
            ' Column names must match the schema built in Global_asax.Application_Start, or Item
            ' throws. The session id in "id" is what Session_End matches to remove the row.
            Dim drNewRow As DataRow = Global_asax.rsUsuario.Tables(0).NewRow
            drNewRow.Item("id") = Session.SessionID
            drNewRow.Item("dir_ip") = Request.ServerVariables("REMOTE_ADDR")
            drNewRow.Item("ip") = Request.ServerVariables("REMOTE_HOST")
            drNewRow.Item("usuario") = Request.ServerVariables("LOGON_USER")
            drNewRow.Item("inicio") = DateTime.UtcNow
            drNewRow.Item("Activo") = Ingreso.Activo
            drNewRow.Item("ApellidoUsuario") = Ingreso.ApellidoUsuario
            drNewRow.Item("IdEmpresa") = Ingreso.IdEmpresa
            drNewRow.Item("IdPerfil") = Ingreso.IdPerfil
            drNewRow.Item("IdUsuario") = Ingreso.IdUsuario
            drNewRow.Item("Direccion") = Ingreso.IP
            drNewRow.Item("Registro") = Ingreso.Login
            drNewRow.Item("NombreUsuario") = Ingreso.NombreUsuario

            Global_asax.rsUsuario.Tables(0).Rows.Add(drNewRow)
            ' AcceptChanges marks the new row Unchanged, so a later Delete in Session_End marks it
            ' and the next AcceptChanges removes it.
            Global_asax.rsUsuario.Tables(0).AcceptChanges()
            Return True
        End If
        Return False
    End Function
End Class
