Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Net.Mail
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Comunes

''' <summary>
''' Page where a company's outgoing mail settings (host, port, account, password, alias, SSL) are
''' loaded, test-sent and, on success, saved.
''' </summary>
Public Class ConfiguracionCorreos
    Inherits BasePage

#Region " PageLoad"


    ''' <summary>
    ''' Page Load de la pagina donde se cargan los controles
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">Event Args</param>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on the first request, so a postback from btnGuardar keeps whatever the
        ' user typed in the boxes.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("idEmpresa")
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            End If
            ' Permisos parses lblIdEmpresa.Text as an integer, so the request needs an idEmpresa
            ' value or this call fails.
            Permisos()
            Dim encabezado As EncabezadoAudap = Me.Master
            ' The same idEmpresa/idUsuario query string goes to both the menu and the breadcrumb,
            ' so links keep the current company and user.
            Dim querString As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request.Item("idUsuario")
            encabezado.CargarMenu("0403", 8, querString, 0, CInt(Request.Item("idEmpresa")))
            encabezado.RutaPagina("04030204", querString)
            CargarConfiguracionCorreo()
            ' The returned count is not used here; the call matters only because it may disable
            ' btnGuardar.
            ValidarSihayLicencia()
        End If
    End Sub
#End Region

#Region "Licencia"
    ''' <summary>
    ''' Metodo que verifica si hay licencias instaladas
    ''' </summary>
    ''' <returns>entero con la cantidad de licencias que tiene la empresa</returns>
    Public Function ValidarSihayLicencia() As Integer
        Dim DaoValidarLicencia As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audValidaDemo
        Dim dtslicencia As DataSet
        dtslicencia = DaoValidarLicencia.ConsultarSiExisteLicencia("")
        Dim licenciaCreada As Integer = 0
        ' The demo check runs only when the licence query returns more than one row.
        If dtslicencia.Tables(0).Rows.Count > 1 Then
            Dim dtsEmpresa As DataSet = DaoValidarLicencia.ConsultarEmpresaDemo("")
            ' When the demo company's id equals the requested company, saving is blocked and the
            ' result becomes 1; otherwise it stays 0.
            If dtsEmpresa.Tables(0).Rows(0).Item("idEmpresa") = Request.Item("idEmpresa") Then
                btnGuardar.Enabled = False
                licenciaCreada = licenciaCreada + 1
            End If
        End If
        Return licenciaCreada
    End Function

#End Region

    ''' <summary>
    ''' Reads the user's profile for this company from the first row of the query and disables
    ''' saving for read-only profiles.
    ''' </summary>
    Private Sub Permisos()
        Dim daoPerfil As New DaoUsuario
        Dim dts As DataSet = daoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idperfil As Object
        idperfil = dts.Tables(0).Rows(0).Item("idPerfil")
        ' Three named profiles and the raw ids 6 and 17 all lead to the same result: btnGuardar is
        ' disabled.
        If idperfil = Sesion.perfilEnum.Consultor OrElse idperfil = Sesion.perfilEnum.Lider_del_equipo OrElse idperfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idperfil = 6 OrElse idperfil = 17 Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Cargar Nombre de la empresa
    ''' </summary>
    ''' <param name="IdEmpresa">IdEmpresa</param>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        ' Resolves the company service through the locator and shows the name from the first
        ' TblEmpresa row.
        Dim ConfiguracionEmpresa As IConfiguracionEmpresa
        Dim DsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        ConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        DsEmpresa = ConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = DsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Turns one nibble (0 to 15) into a hex digit; values above 9 become letters, for example 10
    ''' gives Chr(65) = "A".
    ''' </summary>
    Private Function ConvToHex(ByVal x As Integer) As String
        If x > 9 Then
            ConvToHex = Chr(x + 55)
        Else
            ConvToHex = x
        End If
    End Function

    ''' <summary>
    ''' Writes each character as two hex digits of its character code, so the output is always twice
    ''' as long as the input; "A" (65) gives "41", and an empty input gives "".
    ''' </summary>
    Function EncriptarDatos(ByVal DataValue)
        Dim DataTemp As String
        Dim DataChar As String, HexValue As String
        Dim TempDivInt As Integer, i As Long

        DataTemp = ""
        For i = 1 To Len(DataValue)
            DataChar = Mid(DataValue, i, 1)
            TempDivInt = Int(Asc(DataChar) / 16)
            ' 65 = 4*16 + 1, so the low digit is 1. When the code is an exact multiple of 16, such
            ' as "@" (64), the else branch adds "0" and gives "40".
            If TempDivInt * 16 < Asc(DataChar) Then
                HexValue = ConvToHex(Asc(DataChar) - TempDivInt * 16)
                DataTemp = DataTemp & ConvToHex(TempDivInt) & HexValue
            Else
                DataTemp = DataTemp & ConvToHex(TempDivInt) & "0"
            End If
        Next
        EncriptarDatos = DataTemp
    End Function

    ''' <summary>
    ''' Reverses ConvToHex for a two-character pair: "4A" gives 4*16 + (65-55) = 74.
    ''' </summary>
    Private Function ConvToInt(ByVal x As String) As Integer
        Dim value1 As String = Mid(x, 1, 1)
        Dim value2 As String = Mid(x, 2, 1)
        Dim value As Integer
        If IsNumeric(value1) Then
            value = 16 * Int(value1)
        Else
            value = (Asc(value1) - 55) * 16
        End If
        If IsNumeric(value2) Then
            value = value + Int(value2)
        Else
            value = value + (Asc(value2) - 55)
        End If
        Return value
    End Function

    ''' <summary>
    ''' Inverse of EncriptarDatos. It reads the input in pairs, so "4140" gives "A@".
    ''' </summary>
    Function DesencriptarDatos(ByVal DataValue)
        Dim DataTemp As String
        Dim DataChar As String
        Dim i As Long
        DataTemp = ""
        ' With an odd length, the last step reads a single character, and ConvToInt then reads an
        ' empty second digit.
        For i = 1 To Len(DataValue) Step 2
            DataChar = Mid(DataValue, i, 2)
            DataTemp = DataTemp & Chr(ConvToInt(DataChar))
        Next
        DesencriptarDatos = DataTemp
    End Function

#Region "Listeners"

    Public Sub New()
    End Sub

#End Region

#Region "Botones"
    ''' <summary>
    ''' EnvioEmail reports only SmtpException itself; any other exception, such as a non-numeric
    ''' port, ends here and no label changes.
    ''' </summary>
    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try
            EnvioEmail()
        Catch ex As Exception
        End Try
    End Sub


#End Region

#Region "Cargar"


    ''' <summary>
    ''' Fills the form from the company's stored configuration. If no row exists, the boxes keep
    ''' their current values.
    ''' </summary>
    Private Sub CargarConfiguracionCorreo()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos
        Dim dts As DataSet = dao.ConsultarInformacionConfiguracionCorreoEmpresa(CInt(Request.Item("idEmpresa")), "")
        If dts.Tables(0).Rows.Count > 0 Then
            Me.txtHost.Text = dts.Tables(0).Rows(0).Item("Host")
            Me.txtPuerto.Text = dts.Tables(0).Rows(0).Item("puerto")
            Me.txtUsuario.Text = dts.Tables(0).Rows(0).Item("emailEnvios")
            Me.txtContraseña.Text = dts.Tables(0).Rows(0).Item("pasWord")
            Me.txtAlias.Text = dts.Tables(0).Rows(0).Item("NombreIdentificarEnvio")
            ' HabilitaSSL is assigned to a Boolean, so the stored value must convert to
            ' True/False.
            Me.ChkHabilSSL.Checked = dts.Tables(0).Rows(0).Item("HabilitaSSL")
        End If
    End Sub

#End Region

#Region "Email"
    ''' <summary>
    ''' Sends a test message built only from the form values. Only after a successful send does it
    ''' store them, so a bad configuration is never saved.
    ''' </summary>
    Public Sub EnvioEmail()
        Dim daoConfiguracion As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos
        Dim dts As DataSet = daoConfiguracion.ConsultarInformacionConfiguracionCorreoEmpresa(CInt(Request.Item("idEmpresa")), "")

        Dim emalingresa As New MailMessage

        Dim smtp As SmtpClient
        ' The test message goes from the configured account to itself, which checks both the login
        ' and delivery.
        emalingresa.To.Add(txtUsuario.Text)

        emalingresa.From = New System.Net.Mail.MailAddress(txtUsuario.Text, txtAlias.Text, System.Text.Encoding.UTF8)

        emalingresa.Subject = String.Format(GetGlobalResourceObject("idioma", "EmailPruebaConfiguracion"))
        emalingresa.SubjectEncoding = System.Text.Encoding.UTF8
        emalingresa.Body = String.Format(GetGlobalResourceObject("idioma", "EmailPruebaConfiguracion"))
        emalingresa.BodyEncoding = System.Text.Encoding.UTF8
        emalingresa.IsBodyHtml = False
        smtp = New SmtpClient
        smtp.Credentials = New System.Net.NetworkCredential(txtUsuario.Text, txtContraseña.Text)
        ' The port text is converted implicitly, so a non-numeric value throws before any send.
        smtp.Port = txtPuerto.Text
        smtp.Host = txtHost.Text
        smtp.EnableSsl = ChkHabilSSL.Checked
        ' Sets a process-wide callback that accepts a server certificate only when it has no SSL
        ' policy errors. It affects every connection made by the application, not only this one.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(s As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, _
        chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
        Try
            smtp.Send(emalingresa)
            ' The existing-row check comes from the query made before sending. An existing row is
            ' updated by its idConfiguracion; otherwise a new row is inserted for the company.
            If dts.Tables(0).Rows.Count > 0 Then
                daoConfiguracion.ModificarConfiguracioncorreo(txtHost.Text, CInt(txtPuerto.Text), txtUsuario.Text, EncriptarDatos(txtContraseña.Text), ChkHabilSSL.Checked, dts.Tables(0).Rows(0).Item("idConfiguracion"), CInt(Request.Item("idEmpresa")), txtAlias.Text)
            Else
                ' The password is stored in EncriptarDatos hex form, not as typed.
                daoConfiguracion.InsertarConfiguracioncorreo(txtHost.Text, CInt(txtPuerto.Text), txtUsuario.Text, EncriptarDatos(txtContraseña.Text), ChkHabilSSL.Checked, CInt(Request.Item("idEmpresa")), txtAlias.Text)
            End If
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
            Me.lblExito.Visible = True
            Me.lblErrorEnvio.Visible = False
            ' Reloads the form from the database so the boxes show what was just saved.
            CargarConfiguracionCorreo()
        Catch ex As SmtpException
            ' The SMTP error text is shown together with a localized hint to check the settings,
            ' and the success label is hidden.
            Me.lblErrorEnvio.Text = ex.Message + " " + String.Format(GetGlobalResourceObject("idioma", "VerifiquedatosConfiguración"))
            Me.lblErrorEnvio.Visible = True
            Me.lblExito.Visible = False
        End Try

    End Sub

#End Region
End Class
