Imports System.Net.Mail
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.EnvioDeAlertas
Imports Com.Alvozo.LogicaNegocio
Namespace GestorEnvioDeAlertas
    ''' <summary>
    ''' Envía por correo los recordatorios que vencen en una fecha, con el servidor SMTP que la
    ''' empresa tiene configurado (página ConfiguracionCorreos, tabla ConfiguraCorreo).
    ''' </summary>
    Public Class GestorEnvioAlertas
        Private Shared instance As GestorEnvioAlertas = Nothing

        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEnvioAlertas
            If IsNothing(instance) Then
                instance = New GestorEnvioAlertas()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Envía cada recordatorio pendiente de la fecha a los correos del funcionario alertado y lo
        ''' marca enviado. Un recordatorio cuyo envío falla, o cuya empresa no tiene servidor
        ''' configurado, o cuyo funcionario no tiene correo, queda pendiente para la próxima vez.
        ''' </summary>
        Public Sub envioRecordatorios(ByVal fecha As Date)
            Dim dao As IDaoEnvioAlertas = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEnvioAlertas), IDaoEnvioAlertas)
            Dim alertas As DsEnvioAlertas = dao.ConsultarAlertasSegunFechaActual(fecha)
            Dim configuraciones As New Dictionary(Of Integer, DataRow)

            For Each alerta As DataRow In alertas.Tables(0).Rows
                Dim idEmpresa As Integer = CInt(alerta.Item("idEmpresa"))
                If Not configuraciones.ContainsKey(idEmpresa) Then
                    configuraciones.Add(idEmpresa, ConsultarConfiguracionCorreo(idEmpresa))
                End If
                Dim configuracion As DataRow = configuraciones.Item(idEmpresa)
                If IsNothing(configuracion) Then Continue For

                Dim correos As DsEnvioAlertas = dao.ConsultarCorreosDeFuncionario(CInt(alerta.Item("idFuncionario")))
                If correos.Tables(0).Rows.Count = 0 Then Continue For

                Dim mensaje As New MailMessage
                mensaje.From = New MailAddress(CStr(configuracion.Item("emailEnvios")), ValorTexto(configuracion.Item("NombreIdentificarEnvio")), System.Text.Encoding.UTF8)
                For Each correo As DataRow In correos.Tables(0).Rows
                    mensaje.To.Add(CStr(correo.Item("direccionCorreo")))
                Next
                mensaje.Subject = ValorTexto(alerta.Item("asuntoAlerta"))
                mensaje.SubjectEncoding = System.Text.Encoding.UTF8
                mensaje.Body = ValorTexto(alerta.Item("mensajeAlerta"))
                mensaje.BodyEncoding = System.Text.Encoding.UTF8
                mensaje.IsBodyHtml = False

                Dim smtp As New SmtpClient
                smtp.Host = CStr(configuracion.Item("Host"))
                smtp.Port = CInt(configuracion.Item("puerto"))
                smtp.EnableSsl = Not IsDBNull(configuracion.Item("HabilitaSSL")) AndAlso CBool(configuracion.Item("HabilitaSSL"))
                If ValorTexto(configuracion.Item("pasWord")) <> "" Then
                    ' ConfiguracionCorreos guarda la contraseña en hexadecimal (EncriptarDatos)
                    smtp.Credentials = New System.Net.NetworkCredential(CStr(configuracion.Item("emailEnvios")), System.Text.Encoding.Default.GetString(System.Runtime.Remoting.Metadata.W3cXsd2001.SoapHexBinary.Parse(CStr(configuracion.Item("pasWord"))).Value))
                End If
                Try
                    smtp.Send(mensaje)
                    dao.ActualizacionDeAlesrtaEnviada(CInt(alerta.Item("idAlerta")), True)
                Catch ex As SmtpException
                Finally
                    mensaje.Dispose()
                End Try
            Next
        End Sub

        ''' <summary>
        ''' Primera configuración de correo de la empresa, o Nothing si no tiene.
        ''' </summary>
        Private Function ConsultarConfiguracionCorreo(ByVal idEmpresa As Integer) As DataRow
            Dim daoConfiguracion As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos
            Dim configuracion As DataSet = daoConfiguracion.ConsultarInformacionConfiguracionCorreoEmpresa(idEmpresa, "")
            If configuracion.Tables(0).Rows.Count = 0 Then
                Return Nothing
            End If
            Return configuracion.Tables(0).Rows(0)
        End Function

        Private Function ValorTexto(ByVal valor As Object) As String
            If IsDBNull(valor) OrElse IsNothing(valor) Then
                Return ""
            End If
            Return CStr(valor)
        End Function
    End Class
End Namespace
