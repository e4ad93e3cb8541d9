Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Core.Ayuda
Imports Com.Alvozo.Core
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
''' <summary>
''' Master page shared by the content pages. It sends users without a session to the login page and
''' applies the session and company checks. On first load it fills the help link, the date and the
''' license label. It also exposes the methods pages call to build the breadcrumb and the side menu.
''' </summary>
Public Class EncabezadoAudap
    Inherits System.Web.UI.MasterPage


    ''' <summary>
    ''' Ruta de tema de ayuda que se va a cargar
    ''' Cuando se requiere mostrar un tema de ayuda específico
    ''' Lo padre debe asignar esta propiedad en el page_init de la página
    ''' </summary>
    ''' <remarks></remarks>
    Private _parametroAyuda As String
    ''' <summary>
    ''' An empty or Nothing value makes GenerarAyuda match topics by page path alone; VB compares
    ''' Nothing to "" as equal.
    ''' </summary>
    Public Property ParametroAyuda() As String
        Get
            Return _parametroAyuda
        End Get
        Set(ByVal value As String)
            _parametroAyuda = value
        End Set
    End Property


    ''' <summary>
    ''' Builds the breadcrumb from the first row of GeneraRutasPagina. Its Ruta and Enlace columns
    ''' are parallel lists split on "|", so Enlace needs at least as many entries as Ruta. An Enlace
    ''' entry of "0" means that crumb gets no target. Example: Ruta "A|B|C" with Enlace
    ''' "0|~/b.aspx|0" shows A without a link, then B, which redirects to ~/b.aspx plus Parametros,
    ''' then C without a link.
    ''' </summary>
    Protected Friend Sub RutaPagina(ByVal idMenu As String, ByVal Parametros As String)

        Dim dsListaRutas As DataSet
        Dim DaoSitio As SiteMapDao = SiteMapDao.ObtenerInstancia

        'Llamada al servicio para obtener los datos de la ruta.
        dsListaRutas = DaoSitio.GeneraRutasPagina(idMenu)

        ' An empty table makes Rows(0) throw, so the DAO must always return a row for idMenu.
        Dim rutas() As String = dsListaRutas.Tables(0).Rows(0).Item("Ruta").split("|")
        Dim enlaces() As String = dsListaRutas.Tables(0).Rows(0).Item("Enlace").split("|")

        lbldondeEsta.CssClass = "MenuRuta"

        lnkInicio.CssClass = "MenuRuta"
        lnkRuta1.CssClass = "MenuRuta"
        lnkRuta2.CssClass = "MenuRuta"
        lnkRuta3.CssClass = "MenuRuta"
        lnkRuta4.CssClass = "MenuRuta"
        lnkRuta5.CssClass = "MenuRuta"
        lnkRuta6.CssClass = "MenuRuta"

        ' Crumbs 2 to 6 and their separators start hidden, and only those the route reaches are
        ' shown, so fewer than six levels leave no stray links. lnkRuta1 always stays visible.
        lnkRuta2.Visible = False
        lnkRuta3.Visible = False
        lnkRuta4.Visible = False
        lnkRuta5.Visible = False
        lnkRuta6.Visible = False

        lblSeparador1.Visible = False
        lblSeparador2.Visible = False
        lblSeparador3.Visible = False
        lblSeparador4.Visible = False
        lblSeparador5.Visible = False

        lbldondeEsta.Visible = "True"
        Dim sesionActual As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim idUsuario As String = ""
        ' Finds the first "&"-separated piece that starts with "idUsuario=" and keeps the text
        ' after those 10 characters. "?idEmpresa=3&idUsuario=7" gives "7". A piece that still has
        ' a leading "?" does not match.
        Dim paramUsuario() As String = Parametros.Split("&")
        For Each par As String In paramUsuario
            If par.StartsWith("idUsuario=") Then
                idUsuario = par.Substring(10)
                Exit For
            End If
        Next

        ' The home crumb always points to the company list and carries the user id on when one was
        ' found.
        lnkInicio.PostBackUrl = "~/Configuracion/ListarEmpresas.aspx"
        If idUsuario <> "" Then
            lnkInicio.PostBackUrl += "?idUsuario=" & idUsuario
        End If
        'Validar  si la ruta a mostrar es la primera, para no poner link en esta
        lnkRuta1.Text = rutas(0)
        ' Only the first crumb uses PostBackUrl, and lblSeparadorn is shown only when it has a
        ' target.
        If enlaces(0) <> "0" Then
            lblSeparadorn.Visible = True
            lnkRuta1.PostBackUrl = enlaces(0) + Parametros

        End If

        If rutas.Length > 1 Then
            lblSeparador1.Visible = True
            lnkRuta2.Text = rutas(1)
            lnkRuta2.Visible = True
            If (enlaces(1) <> "0") Then
                ' Crumbs 2 to 6 keep their target in CommandArgument, and lnkRuta3_Click redirects
                ' to it.
                lnkRuta2.CommandArgument = enlaces(1) + Parametros
            End If

        End If

        If rutas.Length > 2 Then
            lblSeparador2.Visible = True
            lnkRuta3.Text = rutas(2)
            lnkRuta3.Visible = True
            If (enlaces(2) <> "0") Then
                lnkRuta3.CommandArgument = enlaces(2) + Parametros
            End If

        End If

        ' From here on targets also carry "&id=" and the menu id, so crumbs 4 to 6 get it and
        ' crumbs 1 to 3 do not.
        Parametros &= "&id=" & idMenu

        If rutas.Length > 3 Then
            lblSeparador3.Visible = True
            lnkRuta4.Text = rutas(3)
            lnkRuta4.Visible = True
            If (enlaces(3) <> "0") Then
                lnkRuta4.CommandArgument = enlaces(3) + Parametros
            End If

        End If

        If rutas.Length > 4 Then
            lblSeparador4.Visible = True
            lnkRuta5.Text = rutas(4)
            lnkRuta5.Visible = True
            If (enlaces(4) <> "0") Then
                lnkRuta5.CommandArgument = enlaces(4) + Parametros
            End If

        End If

        If rutas.Length > 5 Then
            lblSeparador5.Visible = True
            lnkRuta6.Visible = True
            lnkRuta6.Text = rutas(5)
            If (enlaces(5) <> "0") Then
                lnkRuta6.CommandArgument = enlaces(5) + Parametros
            End If
        End If

    End Sub

    'Sin sesión va al Login antes de que la página de contenido se cargue.
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Runs before the content page's Load, so a page never reaches its own code without a
        ' session. Response.Redirect ends the response here.
        If IsNothing(Session(WebCambios.DATOS_SESION)) Then
            Response.Redirect("~/Login.aspx")
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session test comes before the "/Public/" exemption, so public pages under this
        ' master also need a session.
        If IsNothing(Session(WebCambios.DATOS_SESION)) Then
            Response.Redirect("~/Login.aspx")
        End If
        If (Request.Path.Contains("/Public/")) Then
            Exit Sub
        End If
        ' Order matters. ValidarSesion and ValidarParametros read the session object, which the
        ' line above guarantees exists. The help, date and license lookups run only on the first
        ' request, because their controls keep their values across postbacks.
        ValidarSesion()
        ValidarPermisos()
        ValidarParametros()
        If Not IsPostBack Then
            GenerarAyuda()

            obtenerFechaSistema()
            ValidarLicencia()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds mnMenu from ObtenerMenu. Rows must come parents first, with each level-0 row before
    ''' its subtree, because children are attached by looking their parents up in the menu already
    ''' built.
    ''' </summary>
    Public Sub CargarMenu(ByVal Inicio As String, ByVal nivel As Integer, ByVal parametros As String, ByVal idEstudio As Integer, ByVal idEmpresa As Integer)
        Dim dsListaMenu As DataSet


        Dim DaoSitio As SiteMapDao = SiteMapDao.ObtenerInstancia

        'Llamada al servicio para obtener los datos de la ruta.
        dsListaMenu = DaoSitio.ObtenerMenu(Inicio, nivel, idEstudio, idEmpresa, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)

        ' Clearing first lets a page call this more than once without duplicating items.
        If (mnMenu.Items.Count > 0) Then
            mnMenu.Items.Clear()
        End If
        If dsListaMenu.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In dsListaMenu.Tables(0).Rows
                Dim NewMenu As New MenuItem()
                ' The caption is the "Menu" global resource keyed "m" plus idMenu. Rows whose
                ' opcional is false get " *" appended.
                NewMenu.Text = String.Format(GetGlobalResourceObject("Menu", "m" & dr("idMenu")), New String() {}) & IIf(dr("opcional"), "", " *")
                NewMenu.Value = dr("idMenu")
                ' An estado of "P" below overrides activo and always disables the item.
                NewMenu.Enabled = dr("activo")

                If (Not IsDBNull(dr("enlace"))) Then
                    ' With no parametros the query string starts here, giving "enlace?id=X".
                    ' Otherwise parametros is expected to already begin the query, giving "enlace"
                    ' + parametros + "&id=X".
                    NewMenu.NavigateUrl = dr("enlace") & IIf(parametros = "", "?id=", parametros & "&id=") & dr("idMenu")
                Else
                    ' Rows without a link act as a browser back button.
                    NewMenu.NavigateUrl = "javascript: window.history.back();"
                End If


                Select Case dr("estado")
                    Case "P"
                        NewMenu.Enabled = False

                End Select

                If dr("nivel") = 0 Then
                    ' Every level-0 row becomes the root for the rows after it, so the Inicio
                    ' argument matters only if level-1 or deeper rows come before any root.
                    Inicio = dr("idMenu")
                    ' Breaks long top-level captions in two at the first space at or after the
                    ' middle. For "Planeación anual de auditoría" (29 chars), InStr starts at 14
                    ' and finds the space at 17. The text becomes "Planeación anual " + "<br/>" +
                    ' " de auditoría", with the space kept on both sides.
                    If InStr(NewMenu.Text.Length \ 2, NewMenu.Text, " ") > 0 Then
                        NewMenu.Text = Mid(NewMenu.Text, 1, InStr(NewMenu.Text.Length \ 2, NewMenu.Text, " ")) & "<br/>" & Mid(NewMenu.Text, InStr(NewMenu.Text.Length \ 2, NewMenu.Text, " "))
                    End If
                    mnMenu.Items.Add(NewMenu)
                Else
                    Dim MenuHijo As New MenuItem
                    ' The parent is found by its value path. Each level's id is its parent's id
                    ' plus two characters. With Inicio "01", a level-3 row "01020304" looks up
                    ' "01/0102/010203" (with the default "/" separator). If the parent is missing,
                    ' FindItem returns Nothing and the Add below throws.
                    Select Case dr("nivel")
                        Case 1
                            MenuHijo = mnMenu.FindItem(Inicio)
                        Case 2
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2))
                        Case 3
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4))
                        Case 4
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6))
                        Case 5
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 8))
                        Case 6
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 8) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 10))
                    End Select
                    ' Rows deeper than level 6 match no Case and are added to the unattached item
                    ' created above, so they never appear.
                    MenuHijo.ChildItems.Add(NewMenu)
                End If
            Next
        Else
            ' An empty result still renders one blank item, with value "-1", so the menu is never
            ' empty.
            mnMenu.Items.Add(New MenuItem(" ", "-1"))
        End If
    End Sub

    Private Sub GenerarAyuda()
        Dim rutaPagina As String = Me.Request.Path
        Try
            ' "/Zalsanex" is 9 characters. The test is case-sensitive, so a path with other casing
            ' keeps the prefix and is looked up with it.
            If rutaPagina.StartsWith("/Zalsanex") Then
                rutaPagina = rutaPagina.Substring(9)
            End If
            ' Steps back over every "/" until the one at index 0, so the key becomes the path
            ' minus its leading slash. "/a/b/c.aspx" yields "a/b/c.aspx". If index 0 is not "/",
            ' LastIndexOf gets a negative start and throws, and the Catch logs it without setting
            ' the link.
            Dim pos As Integer = rutaPagina.LastIndexOf("/")
            If pos > 0 Then pos = rutaPagina.LastIndexOf("/", pos - 1)
            While pos <> 0
                pos = rutaPagina.LastIndexOf("/", pos - 1)
            End While
            rutaPagina = rutaPagina.Substring(pos + 1)
            Dim drTemas() As DataRow
            Dim dsTemas As DsAyuda
            Dim fn As New SistemaAyuda()
            dsTemas = fn.ConsultarTemasAyuda()
            drTemas = Nothing

            If ParametroAyuda <> "" Then
                ' Quotes are doubled because the values go into a DataTable.Select filter string.
                ' When ParametroAyuda is set, the page and the parameter must both match.
                drTemas = dsTemas.TemaAyuda.Select("pagina = '" & rutaPagina.Replace("'", "''") & "' AND parametro = '" & ParametroAyuda.Replace("'", "''") & "'")
            Else
                drTemas = dsTemas.TemaAyuda.Select("pagina = '" & rutaPagina.Replace("'", "''") & "'")
            End If

            ' The first matching topic wins. With no match the link still shows and opens the help
            ' index without a topic.
            If drTemas.Length > 0 Then
                hlAyuda.Visible = True
                hlAyuda.NavigateUrl = "~/Ayuda/Ayuda.aspx?IdTema=" & drTemas(0).Item("idTema")

            Else
                hlAyuda.Visible = True
                hlAyuda.NavigateUrl = "~/Ayuda/Ayuda.aspx"
            End If

        Catch ex As Exception
            SysLogger.LogException(ex)
        End Try
    End Sub

    Protected Sub obtenerFechaSistema()
        ' Today has no time part. The implicit conversion to text uses the current culture.
        Dim Date1 As Object = System.DateTime.Today
        lblHora.Text = Date1
    End Sub

    Private Sub Page_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreRender
        ' Runs on every request, postbacks included, so "paginaVolver" always holds the last URL
        ' this master rendered.
        Dim paginaVolver As String = Request.RawUrl
        Session.Add("paginaVolver", paginaVolver)
    End Sub


    Private Sub ValidarPermisos()
        Dim permitido = True
        If Not permitido Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
    End Sub

    Private Sub ValidarParametros()
        Dim continuar As Boolean = True
        Dim sesionActual As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        ' Only profiles 2 and 6 are checked, and every other profile passes. A request whose
        ' IdEmpresa differs from the session's company is allowed only when that company's
        ' idEmpresaAuditora is the session company.
        If sesionActual.IdPerfil = 2 Or sesionActual.IdPerfil = 6 Then
            Try
                ' Request() reads query string, form, cookies and server variables. An empty value
                ' compares equal to Nothing and skips the check.
                If (Request("IdEmpresa") <> Nothing) Then
                    If Request("IdEmpresa") <> sesionActual.IdEmpresa Then
                        Dim confEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
                        Dim empresa As DsEmpresa = confEmpresa.CargarEmpresa(Request("IdEmpresa"))
                        If (empresa.TblEmpresa(0).idEmpresaAuditora = sesionActual.IdEmpresa) Then
                            continuar = True
                        Else
                            continuar = False

                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any failure, such as a company with no rows or a non-numeric IdEmpresa, denies
                ' access rather than allowing it.
                continuar = False
            End Try
        End If


        If Not continuar Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
    End Sub
    Private Sub ValidarSesion()
        Dim sesionActual As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        ' The Logout flag on the shared session object sends the user away on their next request.
        If sesionActual.Logout Then
            Response.Redirect("~/Public/SesionIniciadaEnOtroEquipo.aspx")
        End If
    End Sub

    Protected Sub lbLogOut_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The session is dropped before the redirect, so the Init check on the login round trip
        ' sees no session.
        Session.Abandon()
        Response.Redirect("~/Login.aspx")

    End Sub

    ''' <summary>
    ''' Metodo para mostrar en el encabezado el nombre de la licencia
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidarLicencia()
        Dim objConfiguracion As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim daoConfiguracion As New DaoEmpresa
        Dim dstLicencia As DataSet

        ' Reads the first row of the acquired license; an empty table makes Rows(0) throw here.
        dstLicencia = daoConfiguracion.LicenciaAdquirida
        lblLicencia.Text = GetGlobalResourceObject("Idioma", "lblLicencia") & " " & dstLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Sub

    Private Sub lnkRuta3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkInicio.Click, lnkRuta2.Click, lnkRuta1.Click, lnkRuta3.Click, lnkRuta4.Click, lnkRuta5.Click, lnkRuta6.Click
        ' One handler serves every crumb. RutaPagina never fills CommandArgument on lnkInicio or
        ' lnkRuta1, which navigate through PostBackUrl. An empty argument leaves the user on the
        ' page.
        Dim ruta As String = CType(sender, LinkButton).CommandArgument
        If Not (ruta = "") Then
            Response.Redirect(ruta)

        End If
    End Sub

    ''' <summary>
    ''' Anexo para mostrar el menú de las planeaciones en la página de planeación
    ''' Para Auditoría Externas
    ''' </summary>
    ''' <param name="Inicio"></param>
    ''' <param name="nivel"></param>
    ''' <param name="parametros"></param>
    ''' <param name="annoFiscal"></param>
    ''' <param name="idEmpresa"></param>
    ''' <remarks></remarks>
    Public Sub CargarMenuPlaneacionAnualExternas(ByVal Inicio As String, ByVal nivel As Integer, ByVal parametros As String, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer)
        ' Builds the same tree as CargarMenu, with the same ordering and id-length rules, from the
        ' external-audit planning rows. Unlike CargarMenu, it ignores activo, does not split root
        ' captions, and leaves rows without a link without a URL.
        Dim dsListaMenu As Data.DataSet


        Dim DaoSitio As SiteMapDao = SiteMapDao.ObtenerInstancia

        'Llamada al servicio para obtener los datos de la ruta.
        dsListaMenu = CType(DaoSitio.ObtenerMenuPlaneacionAnualExterna(Inicio, nivel, annoFiscal, idEmpresa, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), Data.DataSet)

        If (mnMenu.Items.Count > 0) Then
            mnMenu.Items.Clear()
        End If
        If dsListaMenu.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In dsListaMenu.Tables(0).Rows
                Dim NewMenu As New MenuItem()
                NewMenu.Text = String.Format(GetGlobalResourceObject("Menu", "m" & dr("idMenu")), New String() {}) & IIf(dr("opcional"), "", " *")
                NewMenu.Value = dr("idMenu")

                If (Not IsDBNull(dr("enlace"))) Then
                    ' Always appends "&id=", so parametros must already contain the "?" that
                    ' starts the query string.
                    NewMenu.NavigateUrl = dr("enlace") & parametros & "&id=" & dr("idMenu")
                End If

                If (dr("estado") = "P") Then
                    NewMenu.Enabled = False
                End If
                If dr("nivel") = 0 Then
                    Inicio = dr("idMenu")
                    mnMenu.Items.Add(NewMenu)
                Else
                    Dim MenuHijo As New MenuItem
                    Select Case dr("nivel")
                        Case 1
                            MenuHijo = mnMenu.FindItem(Inicio)
                        Case 2
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2))
                        Case 3
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4))
                        Case 4
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6))
                        Case 5
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 8))
                        Case 6
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 8) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 10))
                    End Select
                    MenuHijo.ChildItems.Add(NewMenu)
                End If
            Next
        Else
            mnMenu.Items.Add(New MenuItem(" ", "-1"))
        End If
    End Sub

    ''' <summary>
    ''' Anexo para mostrar el menú de las planeaciones en la página de planeación
    ''' Para auditorias internas
    ''' </summary>
    ''' <param name="Inicio"></param>
    ''' <param name="nivel"></param>
    ''' <param name="parametros"></param>
    ''' <param name="annoFiscal"></param>
    ''' <param name="idEmpresa"></param>
    ''' <remarks></remarks>
    Public Sub CargarMenuPlaneacionAnualInternas(ByVal Inicio As String, ByVal nivel As Integer, ByVal parametros As String, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer)
        ' The same as CargarMenuPlaneacionAnualExternas, but reading the internal-audit planning
        ' rows. The same parent-before-child order, two-character id steps, six-level limit and
        ' "?" in parametros apply.
        Dim dsListaMenu As Data.DataSet


        Dim DaoSitio As SiteMapDao = SiteMapDao.ObtenerInstancia

        'Llamada al servicio para obtener los datos de la ruta.
        dsListaMenu = CType(DaoSitio.ObtenerMenuPlaneacionAnualInterna(Inicio, nivel, annoFiscal, idEmpresa, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), Data.DataSet)

        If (mnMenu.Items.Count > 0) Then
            mnMenu.Items.Clear()
        End If
        If dsListaMenu.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In dsListaMenu.Tables(0).Rows
                Dim NewMenu As New MenuItem()
                NewMenu.Text = String.Format(GetGlobalResourceObject("Menu", "m" & dr("idMenu")), New String() {}) & IIf(dr("opcional"), "", " *")
                NewMenu.Value = dr("idMenu")
                If (Not IsDBNull(dr("enlace"))) Then
                    NewMenu.NavigateUrl = dr("enlace") & parametros & "&id=" & dr("idMenu")
                End If

                If (dr("estado") = "P") Then
                    NewMenu.Enabled = False
                End If
                If dr("nivel") = 0 Then
                    Inicio = dr("idMenu")
                    mnMenu.Items.Add(NewMenu)
                Else
                    Dim MenuHijo As New MenuItem
                    Select Case dr("nivel")
                        Case 1
                            MenuHijo = mnMenu.FindItem(Inicio)
                        Case 2
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2))
                        Case 3
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4))
                        Case 4
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6))
                        Case 5
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 8))
                        Case 6
                            MenuHijo = mnMenu.FindItem(Inicio & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 2) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 4) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 6) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 8) & mnMenu.PathSeparator & Left(dr("idMenu"), Inicio.Length + 10))
                    End Select
                    MenuHijo.ChildItems.Add(NewMenu)
                End If
            Next
        Else
            ' As in the other menu builders, an empty result renders a single blank item with
            ' value "-1".
            mnMenu.Items.Add(New MenuItem(" ", "-1"))
        End If
    End Sub

End Class
