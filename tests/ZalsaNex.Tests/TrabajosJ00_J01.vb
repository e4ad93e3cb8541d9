Imports Xunit
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions

' The site as its host serves it (scripts/start.sh, which scripts/test.sh runs before the tests):
' nginx and fastcgi-mono-server4 on 127.0.0.1, the compiled pages from 005_ZalsaNex/src/bin.
Public Module Sitio

    Public ReadOnly Base As String = If(Environment.GetEnvironmentVariable("ZALSANEX_URL"), "http://127.0.0.1:8080")

    ''' <summary>Pide una página; devuelve el código, la dirección final y el texto.</summary>
    Public Function Pedir(ByVal ruta As String, ByVal galletas As CookieContainer, Optional ByVal formulario As String = Nothing) As Tuple(Of Integer, String, String)
        Dim pedido = CType(WebRequest.Create(Base & ruta), HttpWebRequest)
        pedido.CookieContainer = galletas
        pedido.Timeout = 300000
        If formulario IsNot Nothing Then
            pedido.Method = "POST"
            pedido.ContentType = "application/x-www-form-urlencoded"
            Using escritor As New StreamWriter(pedido.GetRequestStream())
                escritor.Write(formulario)
            End Using
        End If
        Dim respuesta As HttpWebResponse
        Try
            respuesta = CType(pedido.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            respuesta = CType(ex.Response, HttpWebResponse)
        End Try
        Using respuesta
            Using lector As New StreamReader(respuesta.GetResponseStream())
                Return Tuple.Create(CInt(respuesta.StatusCode), respuesta.ResponseUri.AbsolutePath, lector.ReadToEnd())
            End Using
        End Using
    End Function

    ''' <summary>Envía el formulario de Login.aspx con un usuario y su contraseña.</summary>
    Public Function Ingresar(ByVal usuario As String, ByVal clave As String, Optional ByVal ruta As String = "/Login.aspx", Optional ByVal nuevaClave As String = "") As Tuple(Of Integer, String, String)
        Dim galletas As New CookieContainer
        Dim html = Pedir(ruta, galletas).Item3
        Dim campo = Function(nombre As String) Regex.Match(html, "id=""" & nombre & """ value=""([^""]*)""").Groups(1).Value
        Dim formulario = "__VIEWSTATE=" & Uri.EscapeDataString(campo("__VIEWSTATE")) &
                         "&__EVENTVALIDATION=" & Uri.EscapeDataString(campo("__EVENTVALIDATION")) &
                         "&" & Uri.EscapeDataString("ctl00$ContenidoPrincipal$lgnLogin$UserName") & "=" & Uri.EscapeDataString(usuario) &
                         "&" & Uri.EscapeDataString("ctl00$ContenidoPrincipal$lgnLogin$Password") & "=" & Uri.EscapeDataString(clave) &
                         If(nuevaClave = "", "", "&" & Uri.EscapeDataString("ctl00$ContenidoPrincipal$lgnLogin$txtNuevoPassword1") & "=" & Uri.EscapeDataString(nuevaClave)) &
                         "&" & Uri.EscapeDataString("ctl00$ContenidoPrincipal$lgnLogin$LoginButton") & "=Ingresar"
        Return Pedir(ruta, galletas, formulario)
    End Function

End Module

' J00 Start: Application_Start loads the table structures and the state machine and asks the
' licence through the key (the Sentinel stand-in refuses), and the site still serves its login.
<Collection("Sitio")>
Public Class J00_Inicio

    <Fact>
    Public Sub ElSitioArrancaYSirveElIngreso()
        Dim pagina = Sitio.Pedir("/Login.aspx", New CookieContainer)
        Assert.Equal(200, pagina.Item1)
        Assert.Contains("lgnLogin$Password", pagina.Item3)
        Assert.DoesNotContain("Exception", pagina.Item3)
    End Sub

End Class

' J01 Login, session start and public pages: the login's outcomes with the licence in force.
<Collection("Sitio")>
Public Class J01_Ingreso

    <Fact>
    Public Sub UnaClaveEquivocadaMuestraElErrorDeIngreso()
        Dim pagina = Sitio.Ingresar("admin", "clave-equivocada")
        Assert.Equal("/Login.aspx", pagina.Item2)
        Assert.Contains("lgnLogin_lblError", pagina.Item3)
        Assert.DoesNotContain("lgnLogin_lblErrorActivo", pagina.Item3)
    End Sub

    <Fact>
    Public Sub UnIngresoValidoTerminaEnElLimiteDeSesionesPorqueNoHayLicencia()
        Dim pagina = Sitio.Ingresar("ADMIN", "Admin2026")
        Assert.Equal(200, pagina.Item1)
        Assert.Equal("/Public/LimiteSesionesAlcanzado.aspx", pagina.Item2)
    End Sub

    ' Users of the test's own: one inactive, one whose password expired long ago.
    <Fact>
    Public Sub UnUsuarioInactivoYUnaClaveVencidaNoEntranYLaNuevaClaveDebeTenerUnNumero()
        Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario BETWEEN 101001 AND 101002")
        For Each u In {({101001, "inactivo01", False}), ({101002, "vencido01", True})}
            Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, password, nombreUsuario, activo, debeCambiarPassword, fechaUltimoCambioPassword, vencimientoPassword, idEmpresa, idPerfil) " &
                        "VALUES (@p0, @p1, @p2, @p1, @p3, @p4, @p5, 30, 1, 13)", u(0), u(1), Com.Alvozo.Comunes.Crypto.Encriptar("Clave2026", CStr(u(1))), u(2), False, New DateTime(2001, 1, 1))
        Next

        Dim inactivo = Sitio.Ingresar("inactivo01", "Clave2026")
        Assert.Equal("/Login.aspx", inactivo.Item2)
        Assert.Contains("lgnLogin_lblErrorActivo", inactivo.Item3)

        Dim vencido = Sitio.Ingresar("vencido01", "Clave2026")
        Assert.Contains("lgnLogin_lblErrorCambioPassword", vencido.Item3)
        Assert.Contains("lgnLogin_txtNuevoPassword1", vencido.Item3)

        ' the new password is refused and asked for again (the page ends on Error=3 or, when its
        ' redirect from inside a Try does not end the request under Mono, on Error=2)
        Dim sinNumero = Sitio.Ingresar("vencido01", "Clave2026", "/Login.aspx?Error=2&Login=vencido01", "solamenteletras")
        Assert.Equal("/Login.aspx", sinNumero.Item2)
        Assert.Contains("lgnLogin_txtNuevoPassword1", sinNumero.Item3)
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("Clave2026", "vencido01"), CStr(Bd.Valor("SELECT password FROM Usuario WHERE idUsuario = 101002")))
    End Sub

    <Fact>
    Public Sub LasPaginasPublicasSeSirvenSinSesion()
        For Each ruta In {"/Public/SinPermisos.aspx", "/Public/SesionIniciadaEnOtroEquipo.aspx"}
            Dim pagina = Sitio.Pedir(ruta, New CookieContainer)
            Assert.Equal(200, pagina.Item1)
        Next
    End Sub

End Class
