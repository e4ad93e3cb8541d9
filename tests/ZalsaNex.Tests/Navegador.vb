Imports Xunit
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

' The job tests drive the pages on the running site (scripts/test.sh starts it) as a user does: a session
' behind the licence check, then the page's own controls, then what the page shows back.

' The tests' session behind the licence: SesionPrueba.aspx goes into the site while the tests run and is
' removed after; company 1 gets a licensee mark in the test database, so the master page can show it.
Public Class SitioPrueba
    Implements IDisposable

    Public Shared ReadOnly Raiz As String = BuscarRaiz()
    Private ReadOnly pagina As String = Path.Combine(Raiz, "005_ZalsaNex", "src", "SesionPrueba.aspx")

    Public Sub New()
        File.Copy(Path.Combine(Raiz, "tests", "ZalsaNex.Tests", "SesionPrueba.aspx"), pagina, True)
        Bd.Ejecutar("UPDATE Empresa SET licencia = 'PRUEBA' WHERE idEmpresa = 1 AND licencia IS NULL")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(pagina)
    End Sub

    Private Shared Function BuscarRaiz() As String
        Dim carpeta = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(carpeta.FullName, "ZalsaNex.slnx"))
            carpeta = carpeta.Parent
        End While
        Return carpeta.FullName
    End Function

End Class

<CollectionDefinition("Sitio")>
Public Class ColeccionSitio
    Implements ICollectionFixture(Of SitioPrueba)
End Class

''' <summary>A small WebForms browser: pages, their form fields, postbacks, grids and errors.</summary>
Public Class Navegador

    Private ReadOnly galletas As New CookieContainer
    Public Property Codigo As Integer
    Public Property Url As Uri
    Public Property Html As String = ""

    ''' <summary>A session of that user behind the licence; lands where the login goes.</summary>
    Public Function Entrar(Optional ByVal usuario As String = "admin") As Navegador
        Return Abrir("/SesionPrueba.aspx?u=" & Uri.EscapeDataString(usuario))
    End Function

    ''' <summary>Opens a page of the site (a path from the site's root, e.g. "/ListarZonas.aspx?idEmpresa=1").</summary>
    Public Function Abrir(ByVal ruta As String) As Navegador
        Return Pedir(New Uri(New Uri(Sitio.Base), ruta))
    End Function

    ''' <summary>
    ''' Posts the page's form back: its fields, with valores over them (a short control id such as "txtNombre"
    ''' or "gvX$ctl02$chkY" stands for the field whose name ends with it; Nothing unticks or leaves out). boton
    ''' is the submit button pressed; objetivo and argumento are the __doPostBack target and argument.
    ''' </summary>
    Public Function Enviar(Optional ByVal valores As IDictionary(Of String, String) = Nothing, Optional ByVal boton As String = Nothing,
                           Optional ByVal objetivo As String = "", Optional ByVal argumento As String = "") As Navegador
        Dim datos = Campos()
        datos("__EVENTTARGET") = If(objetivo = "", "", NombreDe(objetivo))
        datos("__EVENTARGUMENT") = argumento
        If valores IsNot Nothing Then
            For Each par In valores
                Dim nombre = NombreDe(par.Key)
                If par.Value Is Nothing Then datos.Remove(nombre) Else datos(nombre) = par.Value
            Next
        End If
        If boton IsNot Nothing Then
            Dim nombre = NombreDe(boton)
            Dim imagen = Regex.IsMatch(Html, "<input[^>]*type=""image""[^>]*name=""" & Regex.Escape(nombre) & """")
            If imagen Then
                datos(nombre & ".x") = "1" : datos(nombre & ".y") = "1"
            Else
                Dim valor = Regex.Match(Html, "<input[^>]*name=""" & Regex.Escape(nombre) & """[^>]*value=""([^""]*)""").Groups(1).Value
                datos(nombre) = If(valor = "", "x", WebUtility.HtmlDecode(valor))
            End If
        End If
        Return Pedir(Accion(), Text.Encoding.UTF8.GetBytes(String.Join("&", datos.Select(Function(d) Uri.EscapeDataString(d.Key) & "=" & Uri.EscapeDataString(d.Value)))),
                     "application/x-www-form-urlencoded")
    End Function

    ''' <summary>Posts the form back as multipart/form-data with a file in its upload control (campoArchivo), pressing boton.</summary>
    Public Function Subir(ByVal valores As IDictionary(Of String, String), ByVal boton As String, ByVal campoArchivo As String,
                          ByVal nombreArchivo As String, ByVal contenido As Byte()) As Navegador
        Dim datos = Campos()
        datos("__EVENTTARGET") = "" : datos("__EVENTARGUMENT") = ""
        For Each par In valores
            datos(NombreDe(par.Key)) = par.Value
        Next
        datos(NombreDe(boton)) = "x"
        Dim frontera = "----" & Guid.NewGuid().ToString("N")
        Dim cuerpo As New MemoryStream
        Dim escribir = Sub(texto As String)
                           Dim bytes = Text.Encoding.UTF8.GetBytes(texto)
                           cuerpo.Write(bytes, 0, bytes.Length)
                       End Sub
        For Each d In datos
            escribir("--" & frontera & vbCrLf & "Content-Disposition: form-data; name=""" & d.Key & """" & vbCrLf & vbCrLf & d.Value & vbCrLf)
        Next
        escribir("--" & frontera & vbCrLf & "Content-Disposition: form-data; name=""" & NombreDe(campoArchivo) & """; filename=""" & nombreArchivo & """" & vbCrLf &
                 "Content-Type: application/octet-stream" & vbCrLf & vbCrLf)
        cuerpo.Write(contenido, 0, contenido.Length)
        escribir(vbCrLf & "--" & frontera & "--" & vbCrLf)
        Return Pedir(Accion(), cuerpo.ToArray(), "multipart/form-data; boundary=" & frontera)
    End Function

    ' where the page's form posts to
    Private Function Accion() As Uri
        Dim m = Regex.Match(Html, "<form[^>]*action=""([^""]*)""")
        Return If(m.Success, New Uri(Url, WebUtility.HtmlDecode(m.Groups(1).Value)), Url)
    End Function

    ''' <summary>Clicks the n-th postback link or button (from 0) whose target contains the text, e.g. "gvZonas" with "EDITAR" in its argument.</summary>
    Public Function Pulsar(ByVal objetivo As String, Optional ByVal argumentoEmpiezaCon As String = "", Optional ByVal n As Integer = 0) As Navegador
        Dim postback = PostBacks().Where(Function(p) p.Item1.Contains(objetivo) AndAlso p.Item2.StartsWith(argumentoEmpiezaCon)).ElementAtOrDefault(n)
        Assert.True(postback IsNot Nothing, "no postback " & objetivo & " " & argumentoEmpiezaCon & " on " & Url.ToString())
        Return Enviar(objetivo:=postback.Item1, argumento:=postback.Item2)
    End Function

    ''' <summary>The __doPostBack targets and arguments of the page's links and buttons, in page order.</summary>
    Public Function PostBacks() As List(Of Tuple(Of String, String))
        Dim lista As New List(Of Tuple(Of String, String))
        For Each m As Match In Regex.Matches(WebUtility.HtmlDecode(Html), "(?:__doPostBack\(|WebForm_PostBackOptions\()['""]([^'""]*)['""],\s*['""]([^'""]*)['""]")
            lista.Add(Tuple.Create(m.Groups(1).Value, m.Groups(2).Value))
        Next
        Return lista
    End Function

    ''' <summary>The form fields as the page would post them: name, value (ticked boxes only; the selected option).</summary>
    Public Function Campos() As Dictionary(Of String, String)
        Dim datos As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim a = Atributos(m.Value)
            If Not a.ContainsKey("name") OrElse a.ContainsKey("disabled") Then Continue For
            Dim tipo = If(a.ContainsKey("type"), a("type").ToLower(), "text")
            If {"submit", "image", "button", "file"}.Contains(tipo) Then Continue For
            If (tipo = "checkbox" OrElse tipo = "radio") AndAlso Not a.ContainsKey("checked") Then Continue For
            datos(a("name")) = If(a.ContainsKey("value"), a("value"), If(tipo = "checkbox", "on", ""))
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim a = Atributos(m.Groups(1).Value)
            If Not a.ContainsKey("name") OrElse a.ContainsKey("disabled") Then Continue For
            Dim opciones = OpcionesDe(m.Groups(2).Value)
            Dim elegida = Regex.Match(m.Groups(2).Value, "<option\b[^>]*selected[^>]*value=""([^""]*)""|<option\b[^>]*value=""([^""]*)""[^>]*selected", RegexOptions.IgnoreCase)
            If elegida.Success Then
                datos(a("name")) = WebUtility.HtmlDecode(elegida.Groups(1).Value & elegida.Groups(2).Value)
            ElseIf opciones.Count > 0 Then
                datos(a("name")) = opciones(0).Item1
            End If
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim a = Atributos(m.Groups(1).Value)
            If a.ContainsKey("name") Then datos(a("name")) = WebUtility.HtmlDecode(m.Groups(2).Value).TrimStart(ControlChars.Cr, ControlChars.Lf)
        Next
        Return datos
    End Function

    ''' <summary>The options (value, text) of a list, by its control id.</summary>
    Public Function Opciones(ByVal control As String) As List(Of Tuple(Of String, String))
        Dim m = Regex.Match(Html, "<select\b[^>]*name=""[^""]*\$" & Regex.Escape(control) & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        Return If(m.Success, OpcionesDe(m.Groups(1).Value), New List(Of Tuple(Of String, String)))
    End Function

    ''' <summary>The rows of a grid (or any table) by its control id: the text of each cell, header row first.</summary>
    Public Function Filas(ByVal control As String) As List(Of List(Of String))
        Dim lista As New List(Of List(Of String))
        Dim inicio = Regex.Match(Html, "<table\b[^>]*id=""[^""]*_" & Regex.Escape(control) & """[^>]*>")
        If Not inicio.Success Then Return lista
        ' the table up to its own closing tag (nested tables, e.g. a pager, stay inside it)
        Dim nivel = 0, i = inicio.Index, fin = Html.Length
        For Each t As Match In Regex.Matches(Html.Substring(inicio.Index), "<(/?)table\b", RegexOptions.IgnoreCase)
            nivel += If(t.Groups(1).Value = "", 1, -1)
            If nivel = 0 Then fin = inicio.Index + t.Index : Exit For
        Next
        For Each tr As Match In Regex.Matches(Html.Substring(i, fin - i), "<tr\b[^>]*>(.*?)</tr>", RegexOptions.Singleline)
            lista.Add(Regex.Matches(tr.Groups(1).Value, "<t[hd]\b[^>]*>(.*?)</t[hd]>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(c) Limpio(c.Groups(1).Value)).ToList())
        Next
        Return lista
    End Function

    ''' <summary>The page's visible text.</summary>
    Public Function Texto() As String
        Return Limpio(Regex.Replace(Html, "<(script|style)\b.*?</\1>", " ", RegexOptions.Singleline Or RegexOptions.IgnoreCase))
    End Function

    ''' <summary>The exception of an error page, or Nothing.</summary>
    Public Function Falla() As String
        If Codigo < 500 AndAlso Not Html.Contains("Exception stack trace") Then Return Nothing
        Dim t = Texto()
        t = t.Substring(Math.Max(0, t.IndexOf("Error 500")))
        Return t.Substring(0, Math.Min(t.Length, 3000))
    End Function

    ''' <summary>Fails the test with the page's exception if the page is an error page.</summary>
    Public Function SinFalla() As Navegador
        Dim error_ = Falla()
        Assert.True(error_ Is Nothing, Url.ToString() & ": " & error_)
        Return Me
    End Function

    ' the full name of a field, button or postback target that a short control id stands for
    Private Function NombreDe(ByVal corto As String) As String
        If corto.StartsWith("ctl00$") OrElse corto.StartsWith("__") Then Return corto
        Dim m = Regex.Match(Html, "name=""([^""]*\$" & Regex.Escape(corto) & ")""")
        If m.Success Then Return m.Groups(1).Value
        Dim p = PostBacks().FirstOrDefault(Function(x) x.Item1.EndsWith("$" & corto))
        Return If(p IsNot Nothing, p.Item1, "ctl00$ContenidoPrincipal$" & corto)
    End Function

    Private Function Pedir(ByVal destino As Uri, Optional ByVal cuerpo As Byte() = Nothing, Optional ByVal tipo As String = Nothing) As Navegador
        Dim pedido = CType(WebRequest.Create(destino), HttpWebRequest)
        pedido.CookieContainer = galletas
        pedido.Timeout = 300000
        If cuerpo IsNot Nothing Then
            pedido.Method = "POST"
            pedido.ContentType = tipo
            Using salida = pedido.GetRequestStream()
                salida.Write(cuerpo, 0, cuerpo.Length)
            End Using
        End If
        Dim respuesta As HttpWebResponse
        Try
            respuesta = CType(pedido.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            respuesta = CType(ex.Response, HttpWebResponse)
        End Try
        Using respuesta
            Codigo = CInt(respuesta.StatusCode)
            Url = respuesta.ResponseUri
            Using lector As New StreamReader(respuesta.GetResponseStream())
                Html = lector.ReadToEnd()
            End Using
        End Using
        Return Me
    End Function

    Private Shared Function Atributos(ByVal etiqueta As String) As Dictionary(Of String, String)
        Dim a As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In Regex.Matches(etiqueta, "([\w:-]+)(?:=""([^""]*)"")?")
            a(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return a
    End Function

    Private Shared Function OpcionesDe(ByVal html As String) As List(Of Tuple(Of String, String))
        Return Regex.Matches(html, "<option\b([^>]*)>(.*?)</option>", RegexOptions.Singleline).Cast(Of Match)() _
            .Select(Function(o) Tuple.Create(Atributos(o.Groups(1).Value)("value"), Limpio(o.Groups(2).Value))).ToList()
    End Function

    Private Shared Function Limpio(ByVal html As String) As String
        Return Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(html, "<[^>]+>", " ")), "\s+", " ").Trim()
    End Function

End Class

' What the page tests share besides the browser.
Public Module Formulario

    ''' <summary>The values of a form: pairs of short control id and value.</summary>
    Public Function V(ByVal ParamArray pares() As String) As Dictionary(Of String, String)
        Dim valores As New Dictionary(Of String, String)
        For i As Integer = 0 To pares.Length - 1 Step 2
            valores(pares(i)) = pares(i + 1)
        Next
        Return valores
    End Function

End Module
