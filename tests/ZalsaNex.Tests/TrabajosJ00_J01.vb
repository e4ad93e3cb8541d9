Imports Xunit
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions

' The site as its host serves it (scripts/start.sh, which scripts/test.sh runs before the tests):
' nginx and fastcgi-mono-server4 on 127.0.0.1, the compiled pages from 005_ZalsaNex/src/bin.
Public Module Sitio

    Public ReadOnly Base As String = If(Environment.GetEnvironmentVariable("ZALSANEX_URL"), "http://127.0.0.1:8080")

    ''' <summary>Envía el formulario de Login.aspx con un usuario y su contraseña; devuelve la página a la que llega.</summary>
    Public Function Ingresar(ByVal usuario As String, ByVal clave As String, Optional ByVal ruta As String = "/Login.aspx", Optional ByVal nuevaClave As String = "") As Navegador
        Dim valores = Formulario.V("lgnLogin$UserName", usuario, "lgnLogin$Password", clave)
        If nuevaClave <> "" Then valores("lgnLogin$txtNuevoPassword1") = nuevaClave
        Return New Navegador().Abrir(ruta).Enviar(valores, "lgnLogin$LoginButton")
    End Function

End Module

' J00 Start: Application_Start loads the table structures and the state machine and asks the
' licence through the key (the Sentinel stand-in refuses), and the site still serves its login.
<Collection("Sitio")>
Public Class J00_Inicio

    <Fact>
    Public Sub ElSitioArrancaYSirveElIngreso()
        Dim pagina = New Navegador().Abrir("/Login.aspx")
        Assert.Equal(200, pagina.Codigo)
        Assert.Contains("lgnLogin$Password", pagina.Html)
        Assert.DoesNotContain("Exception", pagina.Html)
    End Sub

End Class

' J01 Login, session start and public pages: the login's outcomes with the licence in force.
<Collection("Sitio")>
Public Class J01_Ingreso

    <Fact>
    Public Sub UnaClaveEquivocadaMuestraElErrorDeIngreso()
        Dim pagina = Sitio.Ingresar("admin", "clave-equivocada")
        Assert.Equal("/Login.aspx", pagina.Url.AbsolutePath)
        Assert.Contains("lgnLogin_lblError", pagina.Html)
        Assert.DoesNotContain("lgnLogin_lblErrorActivo", pagina.Html)
    End Sub

    <Fact>
    Public Sub UnIngresoValidoTerminaEnElLimiteDeSesionesPorqueNoHayLicencia()
        Dim pagina = Sitio.Ingresar("ADMIN", "Admin2026")
        Assert.Equal(200, pagina.Codigo)
        Assert.Equal("/Public/LimiteSesionesAlcanzado.aspx", pagina.Url.AbsolutePath)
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
        Assert.Equal("/Login.aspx", inactivo.Url.AbsolutePath)
        Assert.Contains("lgnLogin_lblErrorActivo", inactivo.Html)

        Dim vencido = Sitio.Ingresar("vencido01", "Clave2026")
        Assert.Contains("lgnLogin_lblErrorCambioPassword", vencido.Html)
        Assert.Contains("lgnLogin_txtNuevoPassword1", vencido.Html)

        ' the new password is refused and asked for again (the page ends on Error=3 or, when its
        ' redirect from inside a Try does not end the request under Mono, on Error=2)
        Dim sinNumero = Sitio.Ingresar("vencido01", "Clave2026", "/Login.aspx?Error=2&Login=vencido01", "solamenteletras")
        Assert.Equal("/Login.aspx", sinNumero.Url.AbsolutePath)
        Assert.Contains("lgnLogin_txtNuevoPassword1", sinNumero.Html)
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("Clave2026", "vencido01"), CStr(Bd.Valor("SELECT password FROM Usuario WHERE idUsuario = 101002")))
    End Sub

    <Fact>
    Public Sub LasPaginasPublicasSeSirvenSinSesion()
        For Each ruta In {"/Public/SinPermisos.aspx", "/Public/SesionIniciadaEnOtroEquipo.aspx"}
            Assert.Equal(200, New Navegador().Abrir(ruta).Codigo)
        Next
    End Sub

    ' A session that expired: the page of the link still in the browser sends the user to the login.
    <Fact>
    Public Sub SinSesionUnaPaginaDeConfiguracionTerminaEnElIngreso()
        Dim pagina = New Navegador().Abrir("/Configuracion/EditarCargo.aspx?IdEmpresa=1&idUsuario=1")
        Assert.Equal(200, pagina.Codigo)
        Assert.Equal("/Login.aspx", pagina.Url.AbsolutePath)
    End Sub

End Class
