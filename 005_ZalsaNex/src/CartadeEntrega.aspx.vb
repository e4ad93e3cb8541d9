Imports System
Imports System.Data
Imports System.Web.UI.WebControls

Partial Public Class CartadeEntrega
    Inherits BasePage

    Dim idEmpresaAuditada As Integer
    Dim idEmpresaAuditora As Integer
    Dim idTrabajoAudCandidato As Integer
    Dim idSitioSeleccionado As Integer
    ''' <summary>
    ''' Query-string suffix built in Page_Load and read by CargarRutaPagina. The page object is
    ''' recreated on every request, so this holds a value only during the first, non-postback load,
    ''' and only after Page_Load has assigned it.
    ''' </summary>
    Dim parametros As String
    Dim daoSiteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia

    ''' <summary>
    ''' Shows the view whose index matches the clicked item's Value. The clicked item becomes
    ''' non-selectable and every other item becomes selectable again. For example, clicking the item
    ''' with Value "2" shows view 2, locks item 2 and unlocks items 0, 1 and 3. The reset of the
    ''' success label and of both position-search panels runs once for each item that was not
    ''' clicked.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, _
                  ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick

        ' Int32.Parse throws on a non-numeric Value, so each menu item's Value must be the integer
        ' index of a view in mvCartaEntrega.
        mvCartaEntrega.ActiveViewIndex = Int32.Parse(e.Item.Value)
        Dim j As Integer
        For j = 0 To MenuPestanas.Items.Count - 1
            ' The string Value is compared with the integer loop index through implicit
            ' conversion. All four inner branches do the same thing, so any clicked value from 0
            ' to 3 ends up non-selectable.
            If j = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(j).Selectable = False
                End If
                If e.Item.Value = 1 Then
                    MenuPestanas.Items(j).Selectable = False
                End If
                If e.Item.Value = 2 Then
                    MenuPestanas.Items(j).Selectable = False
                End If
                If e.Item.Value = 3 Then
                    MenuPestanas.Items(j).Selectable = False
                End If
            Else
                MenuPestanas.Items(j).Selectable = True
                ' Clearing these here means a success or validation message from a save or search
                ' never carries over into another tab.
                lblExito.Visible = False
                rblCriterio.ClearSelection()
                txtCriterio.Text = ""
                lblCodigoNoValido.Visible = False
                rblCriterio0.ClearSelection()
                txtCriterio0.Text = ""
                lblCodigoNoValido0.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' On the first request this sets up the tabs, header and breadcrumb, stores the request
    ''' context in labels and loads every saved part of the letter. On every request, postbacks
    ''' included, validarEstados and then validarPermisos run afterwards. So the print button's
    ''' state and the disabled save buttons are recomputed from the database each time, before any
    ''' click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria()
        If Not Page.IsPostBack Then
            ' The first tab starts selected, and the selected-item border is set to solid black
            ' for both static and dynamic menu levels.
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

        End If
        If Not IsPostBack Then

            Dim EncabezadoAudap As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            ' This must run before CargarRutaPagina, which passes parametros to the breadcrumb;
            ' the field is empty on postbacks.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            EncabezadoAudap.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            CargarRutaPagina()
            ' The first three captions get " *". The fourth gets a trailing "*" later, in
            ' llenarDatosDestino, when the saved report state is "2".
            MenuPestanas.Items(0).Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblDatosOrigen")) + " *"
            MenuPestanas.Items(1).Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblDatosDestino")) + " *"
            MenuPestanas.Items(2).Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblTextoCarta")) + " *"
            MenuPestanas.Items(3).Text = String.Format(Me.GetGlobalResourceObject("idioma", "ValidacionInforme"))

            ' lblFechaCorte, lblIdSitioSeleccionado and lblIdEstudioArea act as page state. They
            ' are set only here and then read back through CInt by every query and save, postbacks
            ' included. Each must therefore hold an integer, with 0 used whenever the request does
            ' not supply the value.
            If Left(Request("id"), 6) = "040408" Then
                CargarDatosSeguimientoHallazgos()
            Else
                lblFechaCorte.Text = 0
            End If
            ' Request returns Nothing when the key is absent from the query string, form, cookies
            ' and server variables; in that case the site defaults to 0 and no site name is shown.
            If Not IsNothing(Request("idSitioSeleccionado")) Then
                lblIdSitioSeleccionado.Text = Request("idSitioSeleccionado")
                CargarNombreSitio(lblIdSitioSeleccionado.Text)
            Else
                lblIdSitioSeleccionado.Text = 0
            End If
            If Not IsNothing(Request("idEstudioArea")) Then
                lblIdEstudioArea.Text = Request("idEstudioArea")
                CargarNombreArea(lblIdEstudioArea.Text)
            Else
                lblIdEstudioArea.Text = 0
            End If

            ' Order matters here. The auditor, position, phrase and report-state lists must be
            ' bound before llenarDatosOrigen cascades into the loaders that set SelectedValue on
            ' them. A saved value that is missing from a bound list makes SelectedValue throw.
            If Not IsNothing(Request("IdEmpresa")) Then
                ObtenerNombresDeEstudioYEmpresa(Request("idEstudio"))
                CargarAuditoresAsignados()
                LlenarCargosdestinatario()
                LlenarFrasesCortesia()
                LlenarFrasesDespedida()
                CargarVersionInforme()
                llenarDatosOrigen()

                ObjetivoPruebasoControlInterno()
                LlenarCargosValidacion()
            End If
        End If
        ' validarPermisos runs after validarEstados, so the save-button restrictions are applied
        ' last on every request.
        validarEstados()
        validarPermisos()
    End Sub

    ''' <summary>
    ''' Maps each of the three full ids to a stage code in lblEtapa. For example, "040408020301"
    ''' gives "040406". Any other id keeps the label's current text. It then reads row 0 of the
    ''' maximum cut-off query without a count check, so that query must return at least one row.
    ''' </summary>
    Public Sub CargarDatosSeguimientoHallazgos()
        If Request("id") = "040408010301" Then
            lblEtapa.Text = "040405"
        ElseIf Request("id") = "040408020301" Then
            lblEtapa.Text = "040406"
        ElseIf Request("id") = "040408030301" Then
            lblEtapa.Text = "040407"
        End If
        Dim AudDaoSeguimiento As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento, validarPermisos As DataSet
        validarPermisos = AudDaoSeguimiento.ConsultarMaximaFechadeCorte(Request("idEstudio"), lblEtapa.Text)
        ' idFechaCorte is what all later queries and saves read back from lblFechaCorte, while
        ' MaximaFechaCorte is only displayed.
        lblFechaCorte.Text = validarPermisos.Tables(0).Rows(0).Item("idFechaCorte")
        lblFechaCorteEnCarta.Text = (String.Format(Me.GetGlobalResourceObject("idioma", "FechaCorte"))) + ": " & validarPermisos.Tables(0).Rows(0).Item("MaximaFechaCorte")
        lblFechaCorteEnCarta.Visible = True
    End Sub

    ''' <summary>
    ''' Looks up the session user's profile for the company. A user with no profile row is sent to
    ''' SinPermisos.aspx. Response.Redirect with one argument ends the request, so the row reads
    ''' below run only when a row exists. Listed profiles then get all four save buttons disabled.
    ''' </summary>
    Public Sub validarPermisos()
        Dim AudDaoCierreEtapa As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim estadoEtapa As DataSet = AudDaoCierreEtapa.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim servicioUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario(), usuarioLogueado As System.Data.DataSet
        usuarioLogueado = servicioUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If usuarioLogueado.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        ' Or evaluates every operand, so row 0 of validarNivel is read for any user, and the level
        ' query must return a row. For example, profile 17 with an id starting "040406" and level
        ' "AS" gets the buttons disabled, because the level is not "SA".
        If usuarioLogueado.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or usuarioLogueado.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or (usuarioLogueado.Tables(0).Rows(0).Item("idPerfil") = 17 And Left(Request("id"), 6) = "040405") Or (usuarioLogueado.Tables(0).Rows(0).Item("idPerfil") = 17 And validarNivel.Tables(0).Rows(0).Item("NivelInforme") <> "SA") Then
            btnGuardarDatosOrigen.Enabled = False
            btnGuardarDatosDestino.Enabled = False
            btnGuardarTextoCarta.Enabled = False
            btnGuardarValidacionInforme.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each state unlocks the tabs up to its own stage. Enabled toggles whether an item is active
    ''' at all, while Selectable keeps it visible but not clickable. For example, "Texto" enables
    ''' tab 2 and makes tabs 0 to 2 selectable, but leaves tab 3 non-selectable. Any other string
    ''' leaves the menu unchanged.
    ''' </summary>
    Public Sub ValidarPestannas(ByVal Estado As String)
        If Estado = "Origen" Then
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(3).Selectable = False
        ElseIf Estado = "Destino" Then
            MenuPestanas.Items(1).Enabled = True
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(3).Selectable = False
        ElseIf Estado = "Texto" Then
            MenuPestanas.Items(2).Enabled = True
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
            MenuPestanas.Items(2).Selectable = True
            MenuPestanas.Items(3).Selectable = False
        ElseIf Estado = "Validacion" Then
            MenuPestanas.Items(3).Enabled = True
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
            MenuPestanas.Items(2).Selectable = True
            MenuPestanas.Items(3).Selectable = True
        End If
    End Sub

    ''' <summary>
    ''' idEstudio arrives from the request string and is converted implicitly to Integer. The study
    ''' and company names come from the first row of the study table that the service locator's
    ''' service returns.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)

        Dim estudio As Com.Alvozo.LogicaNegocio.DsEstudio
        Dim servicisoEstudio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = servicisoEstudio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' The site label is the localized "SitioPrueba" caption, then ": ", then nombresitio from the
    ''' first row of the site query.
    ''' </summary>
    Private Sub CargarNombreSitio(ByVal idSitio As Integer)
        Dim AudDaoSitios As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.DaoSitio()
        Dim validarPermisos As DataSet = AudDaoSitios.ConsultarSitioporIdSitioSeleccionado(idSitio)
        lblSitio.Text = (String.Format(Me.GetGlobalResourceObject("idioma", "SitioPrueba"))) + ": " & validarPermisos.Tables(0).Rows(0).Item("nombresitio")
    End Sub

    ''' <summary>
    ''' The area label is built the same way, from the localized "lblArea" caption and nombreArea in
    ''' the first row.
    ''' </summary>
    Private Sub CargarNombreArea(ByVal idEstudioArea As Integer)
        Dim AudDaoEstudioArea As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioArea(), validarPermisos As DataSet
        validarPermisos = AudDaoEstudioArea.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
        lblArea.Text = (String.Format(Me.GetGlobalResourceObject("idioma", "lblArea"))) + ": " & validarPermisos.Tables(0).Rows(0).Item("nombreArea")
    End Sub
    ''' <summary>
    ''' Picks the breadcrumb from the first six characters of id and, for the "040406" and "040407"
    ''' stages, the letter level. For example, id "040407..." with level "AC" gives route
    ''' "0404070501". An id starting "040408" passes the full id. Any other combination sets no
    ''' route.
    ''' </summary>
    Public Sub CargarRutaPagina()
        Dim audDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarNivel As DataSet
        Dim EncabezadoAudap As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
        ' The level is read before ActualizarNivelInformeControlInterno runs, so the branches
        ' below use the value fetched before that call.
        validarNivel = audDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        audDaoCarta.ActualizarNivelInformeControlInterno()
        If Left(Request("id"), 6) = "040405" Then
            EncabezadoAudap.RutaPagina("0404050501", parametros)
        ElseIf Left(Request("id"), 6) = "040406" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") = "SA" Then
            EncabezadoAudap.RutaPagina("040406020501", parametros)
        ElseIf Left(Request("id"), 6) = "040406" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then
            EncabezadoAudap.RutaPagina("040406030401", parametros)
        ElseIf Left(Request("id"), 6) = "040406" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") = "AC" Then
            EncabezadoAudap.RutaPagina("0404060401", parametros)
        ElseIf Left(Request("id"), 6) = "040407" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") = "SA" Then
            EncabezadoAudap.RutaPagina("040407020501", parametros)
        ElseIf Left(Request("id"), 6) = "040407" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then
            EncabezadoAudap.RutaPagina("040407030401", parametros)
        ElseIf Left(Request("id"), 6) = "040407" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") = "AC" Then
            EncabezadoAudap.RutaPagina("0404070501", parametros)
        ElseIf Left(Request("id"), 6) = "040408" Then
            EncabezadoAudap.RutaPagina(Request("id"), parametros)
        End If
    End Sub

    ''' <summary>
    ''' Decides whether the print button is enabled from the saved letter and the furthest completed
    ''' step. The header menu is then rebuilt on every request, with its parameters in a different
    ''' order from the one used in Page_Load.
    ''' </summary>
    Public Sub validarEstados()
        Dim AudDaoEstados As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas, AudDaoCarta As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarCarta As DataSet
        Dim validarEtapa As DataSet = AudDaoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        AudDaoCarta = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria()
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        ' Stage prefix, company, study, site, area and level identify one letter. Both label
        ' values must already be integers, which Page_Load guarantees on the first request.
        validarCarta = AudDaoCarta.ConsultardatosGeneralCartaEntrega(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), "")
        Dim audDaoPermiso As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        audDaoPermiso = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia
        ' And evaluates both sides, so validarEtapa must always return a row. When a letter row
        ' exists but "maximo" is not less than the request id, this block changes nothing. The
        ' button then keeps whatever state it already had.
        If validarCarta.Tables(0).Rows.Count > 0 And validarEtapa.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            ' Rules for printing: a null state disables printing, state 1 needs periodoRevisado
            ' and state 2 needs ValidadorInforme. For example, state 2 with a stored validator
            ' enables the button, while state 1 without a review period disables it.
            If validarCarta.Tables(0).Rows(0).Item("EstadoInforme") Is DBNull.Value Then
                btnImprimirCartaentrega.Enabled = False
            ElseIf validarCarta.Tables(0).Rows(0).Item("EstadoInforme") IsNot DBNull.Value Then
                If validarCarta.Tables(0).Rows(0).Item("EstadoInforme") = 1 Then
                    If validarCarta.Tables(0).Rows(0).Item("periodoRevisado") IsNot DBNull.Value Then
                        btnImprimirCartaentrega.Enabled = True
                    Else
                        btnImprimirCartaentrega.Enabled = False
                    End If
                ElseIf validarCarta.Tables(0).Rows(0).Item("EstadoInforme") = 2 Then
                    If validarCarta.Tables(0).Rows(0).Item("ValidadorInforme") IsNot DBNull.Value Then
                        btnImprimirCartaentrega.Enabled = True
                    Else
                        btnImprimirCartaentrega.Enabled = False
                    End If
                End If
            End If
        ElseIf validarCarta.Tables(0).Rows.Count = 0 Then
            btnImprimirCartaentrega.Enabled = False
        End If
        Dim EncabezadoAudap As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
        Dim parametrosMenu As String
        parametrosMenu = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        EncabezadoAudap.CargarMenu("0404", 8, parametrosMenu, Request("idEstudio"), Request("IdEmpresa"))
    End Sub

    Protected Sub btnFechaOrigen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFechaOrigen.Click
        calendarFechaOrigen.Visible = True
    End Sub

    ''' <summary>
    ''' The selected DateTime is converted implicitly to text using the current culture, and that
    ''' text is what the origin save sends.
    ''' </summary>
    Protected Sub calendarFechaOrigen_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calendarFechaOrigen.SelectionChanged
        txtFechaorigen.Text = calendarFechaOrigen.SelectedDate
        calendarFechaOrigen.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the sender-position list with the profiles the given user holds in the request's
    ''' company, showing nombrePerfil and using idPerfil as the value.
    ''' </summary>
    Public Sub LlenarCargosRemitente(ByVal idUsuario As Integer)
        Dim servicioUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario, cargos As DataSet
        cargos = servicioUsuario.ConsultarUsuarios(idUsuario, Request("idEmpresa"))
        drpCargoRemitente.DataSource = cargos
        drpCargoRemitente.DataTextField = "nombrePerfil"
        drpCargoRemitente.DataValueField = "idPerfil"
        drpCargoRemitente.DataBind()
    End Sub

    ''' <summary>
    ''' Binds the auditors assigned to this company, study and stage, with both search filters
    ''' blank. After DataBind the first auditor is selected, so the sender-position list is loaded
    ''' for that auditor. With no auditors, the position list is left as it was.
    ''' </summary>
    Protected Sub CargarAuditoresAsignados()
        Dim auditores As DataSet, AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        auditores = AudDaoCarta.consultarAsignaciondeResponsabilidadesyAuditoresRegionales(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), "", "")
        drpAuditor.DataSource = auditores
        drpAuditor.DataTextField = "Auditor"
        drpAuditor.DataValueField = "idUsuario"
        drpAuditor.DataBind()
        If drpAuditor.Items.Count > 0 Then
            LlenarCargosRemitente(drpAuditor.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Loads the origin tab and then always cascades through destination, text and validation. Each
    ''' later loader may enable more tabs, so the final tab state reflects the furthest stage saved.
    ''' For example, with origin and destination saved but the text incomplete, tabs 1 and 2 end
    ''' enabled and tab 3 disabled. Every save handler calls this method to refresh the page.
    ''' </summary>
    Public Sub llenarDatosOrigen()
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarOrigen As DataSet
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        validarOrigen = AudDaoCarta.ConsultardatosOrigen(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), "", lblFechaCorte.Text)
        ' With no origin row, every later tab is disabled, because the later parts cannot exist
        ' without the letter row that origin creates.
        If validarOrigen.Tables(0).Rows.Count = 0 Then
            MenuPestanas.Items(1).Enabled = False
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(3).Enabled = False
        Else
            txtCiudadOrigen.Text = validarOrigen.Tables(0).Rows(0).Item("ciudadorigen")
            txtFechaorigen.Text = validarOrigen.Tables(0).Rows(0).Item("fechaorigen")
            ' The stored remitter value must match an idUsuario in the auditor list bound by
            ' CargarAuditoresAsignados, or setting SelectedValue throws. The sender positions are
            ' then rebound for that auditor.
            drpAuditor.SelectedValue = validarOrigen.Tables(0).Rows(0).Item("nombreRemitente")
            LlenarCargosRemitente(drpAuditor.SelectedValue)
            txtNombreGrupoAuditor.Text = validarOrigen.Tables(0).Rows(0).Item("GrupoAuditor")
            MenuPestanas.Items(1).Enabled = True
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(3).Enabled = False
            ' lblIdCarta keeps the saved letter's id for the rest of the page's life, because
            ' label text persists across postbacks.
            lblIdCarta.Text = validarOrigen.Tables(0).Rows(0).Item("idCarta")
        End If
        llenarDatosDestino()
        llenarTextoCarta()
        llenarValidacionInformeCarta()
    End Sub

    ''' <summary>
    ''' Saves the origin data under the current stage prefix, level, site, area and cut-off. It then
    ''' reloads the whole cascade so the newly unlocked tab takes effect. Page_Load has already run
    ''' validarEstados before this handler, so the print button reflects the saved data only from
    ''' the next request.
    ''' </summary>
    Protected Sub btnGuardarDatosOrigen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarDatosOrigen.Click
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        AudDaoCarta.GuardarCartaAuditoriaControlInterno(Left(Request("id"), 6), txtCiudadOrigen.Text, txtFechaorigen.Text, drpAuditor.SelectedValue, drpCargoRemitente.SelectedValue, Request("idEmpresa"), Request("idEstudio"), txtNombreGrupoAuditor.Text, validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text))
        llenarDatosOrigen()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
    End Sub

    ''' <summary>
    ''' Offers value "1", captioned with the lblPreliminar resource, only when the level is none of
    ''' "AC", "P5", "P6" or "P7"; value "2", captioned Definitivo, is always added. For example,
    ''' level "SA" yields both items, while "AC" yields only "2". The items are added once, on the
    ''' first load, and persist in view state.
    ''' </summary>
    Public Sub CargarVersionInforme()
        Dim audDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarNivel As DataSet
        validarNivel = audDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        If validarNivel.Tables(0).Rows(0).Item("NivelInforme") <> "AC" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") <> "P5" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") <> "P6" And validarNivel.Tables(0).Rows(0).Item("NivelInforme") <> "P7" Then
            Dim item As ListItem = New ListItem((String.Format(Me.GetGlobalResourceObject("idioma", "lblPreliminar"))), "1")
            drpEstadoInforme.Items.Add(item)
        End If
        Dim Item1 As ListItem = New ListItem((String.Format(Me.GetGlobalResourceObject("idioma", "Definitivo"))), "2")
        drpEstadoInforme.Items.Add(Item1)
    End Sub

    ''' <summary>
    ''' Binds all positions of the company, then loads the officials of the first, preselected
    ''' position so both lists agree. With no positions, only the position list is cleared.
    ''' </summary>
    Public Sub LlenarCargosdestinatario()
        Dim servicioCargo As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo(), cargos As Com.Alvozo.LogicaNegocio.DsCargo
        cargos = servicioCargo.ConsultarCargoPoridEmpresa(Request("idEmpresa"), "", "")
        If cargos.Tables(0).Rows.Count > 0 Then
            drpCargo.DataSource = cargos
            drpCargo.DataTextField = cargos.TblCargo.nombreCargoColumn.ColumnName
            drpCargo.DataValueField = cargos.TblCargo.idCargoColumn.ColumnName
            drpCargo.DataBind()
            LlenarFuncionarios(drpCargo.SelectedValue)
        Else
            drpCargo.Items.Clear()
            drpCargo.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Binds the officials holding the given position; if there are none, the recipient-name list
    ''' is emptied so no stale names stay selectable.
    ''' </summary>
    Public Sub LlenarFuncionarios(ByVal idCargo As Integer)
        Dim servicioFuncionario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoFuncionario, Funcionarios As Com.Alvozo.LogicaNegocio.DsFuncionario
        Funcionarios = servicioFuncionario.ConsultarFuncionarioPoridCargo(idCargo)
        If Funcionarios.Tables(0).Rows.Count > 0 Then
            drpNombresDestinatario.DataSource = Funcionarios
            drpNombresDestinatario.DataTextField = Funcionarios.TblFuncionario.nombreFuncionarioColumn.ColumnName
            drpNombresDestinatario.DataValueField = Funcionarios.TblFuncionario.idFuncionarioColumn.ColumnName
            drpNombresDestinatario.DataBind()
        Else
            drpNombresDestinatario.Items.Clear()
            drpNombresDestinatario.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Restores the destination tab only when the row exists and all five fields are non-null; a
    ''' partial row leaves the controls and tabs as they are. On success, tabs 1 and 2 are enabled
    ''' and tab 3 is disabled, and tab 3 may be enabled again by the loaders that run after this
    ''' one.
    ''' </summary>
    Public Sub llenarDatosDestino()
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarDestino As DataSet
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        validarDestino = AudDaoCarta.ConsultardatosDestino(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text), "")
        If validarDestino.Tables(0).Rows.Count > 0 Then
            If validarDestino.Tables(0).Rows(0).Item("para") IsNot DBNull.Value And validarDestino.Tables(0).Rows(0).Item("idFuncionario") IsNot DBNull.Value And validarDestino.Tables(0).Rows(0).Item("idCargoDestinatario") IsNot DBNull.Value And validarDestino.Tables(0).Rows(0).Item("ciudadDestino") IsNot DBNull.Value And validarDestino.Tables(0).Rows(0).Item("estadoInforme") IsNot DBNull.Value Then
                MenuPestanas.Items(1).Enabled = True
                MenuPestanas.Items(2).Enabled = True
                MenuPestanas.Items(3).Enabled = False
                drpPara.SelectedValue = validarDestino.Tables(0).Rows(0).Item("para")
                ' The position list is rebound before it is selected, and the officials are
                ' rebound for that position before the official is selected. Each SelectedValue
                ' needs its value to exist in the list bound just before it.
                LlenarCargosdestinatario()
                drpCargo.SelectedValue = validarDestino.Tables(0).Rows(0).Item("idCargoDestinatario")
                LlenarFuncionarios(validarDestino.Tables(0).Rows(0).Item("idCargoDestinatario"))
                drpNombresDestinatario.SelectedValue = validarDestino.Tables(0).Rows(0).Item("idFuncionario")
                txtCiudad.Text = validarDestino.Tables(0).Rows(0).Item("ciudadDestino")
                drpEstadoInforme.SelectedValue = validarDestino.Tables(0).Rows(0).Item("estadoInforme")
                ' State "2" is the item captioned Definitivo in CargarVersionInforme. It marks the
                ' validation tab with "*", while state "1" shows the plain caption.
                If validarDestino.Tables(0).Rows(0).Item("estadoInforme") = "2" Then
                    MenuPestanas.Items(3).Text = (String.Format(Me.GetGlobalResourceObject("idioma", "ValidacionInforme"))) + "*"
                ElseIf validarDestino.Tables(0).Rows(0).Item("estadoInforme") = "1" Then
                    MenuPestanas.Items(3).Text = (String.Format(Me.GetGlobalResourceObject("idioma", "ValidacionInforme")))
                End If
                drpEstadoInforme.SelectedValue = validarDestino.Tables(0).Rows(0).Item("estadoInforme")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the destination fields and reloads the full cascade. Like the other saves, this
    ''' overwrites the text-tab defaults when that tab has no complete saved row.
    ''' </summary>
    Protected Sub btnGuardarDatosDestino_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarDatosDestino.Click
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        AudDaoCarta.GuardarCartaAuditoriaDestinoControlInterno(Left(Request("id"), 6), drpPara.SelectedValue, drpNombresDestinatario.SelectedValue, drpCargo.SelectedValue, txtCiudad.Text, drpEstadoInforme.SelectedValue, Request("idEmpresa"), Request("idEstudio"), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text))
        llenarDatosOrigen()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
    End Sub

    ''' <summary>
    ''' Default objective text used only when no complete text row is saved. The stages "040405",
    ''' "040406" and "040407" match on the six-character prefix, while the follow-up stages must
    ''' match one of three full ids. Any other id leaves the text box unchanged.
    ''' </summary>
    Public Sub cargarTextoObjetivoEvaluacion()
        If Left(Request("id"), 6) = "040405" Then
            txtobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "objetivoEvaluacionCartaEntrega"))
        ElseIf Left(Request("id"), 6) = "040406" Then
            txtobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "TextoObjetivoPruebasCumplimiento"))
        ElseIf Left(Request("id"), 6) = "040407" Then
            txtobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "TextoObjetivoPruebasSustantivas"))
        ElseIf Request("id") = "040408010301" Then
            txtobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "TextoObjetivoSeguimientoControlInterno"))
        ElseIf Request("id") = "040408020301" Then
            txtobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "TextoObjetivoSeguimientoPruebasCumplimiento"))
        ElseIf Request("id") = "040408030301" Then
            txtobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "TextoObjetivoSeguimientoPruebasSustantivas"))
        End If
    End Sub

    ''' <summary>
    ''' Default opening paragraph, chosen by the same prefix and full-id rules as the objective
    ''' default.
    ''' </summary>
    Public Sub CargarParafoInicial()
        If Left(Request("id"), 6) = "040405" Then
            txtParrafoInicial.Text = String.Format(Me.GetGlobalResourceObject("idioma", "parrafoInicialCartaEntrega"))
        ElseIf Left(Request("id"), 6) = "040406" Then
            txtParrafoInicial.Text = String.Format(Me.GetGlobalResourceObject("idioma", "parrafoInicialpruebasCumplimiento"))
        ElseIf Left(Request("id"), 6) = "040407" Then
            txtParrafoInicial.Text = String.Format(Me.GetGlobalResourceObject("idioma", "parrafoInicialpruebasSustantivas"))
        ElseIf Request("id") = "040408010301" Then
            txtParrafoInicial.Text = String.Format(Me.GetGlobalResourceObject("idioma", "parrafoInicialSeguimientoControlInterno"))
        ElseIf Request("id") = "040408020301" Then
            txtParrafoInicial.Text = String.Format(Me.GetGlobalResourceObject("idioma", "parrafoInicialSeguimientoPruebasCumplimiento"))
        ElseIf Request("id") = "040408030301" Then
            txtParrafoInicial.Text = String.Format(Me.GetGlobalResourceObject("idioma", "parrafoInicialSeguimientoPruebasSustantivas"))
        End If
    End Sub

    ''' <summary>
    ''' Sets only the caption above the objective field. "040406" and "040407" share one resource
    ''' key, and the three follow-up ids share another.
    ''' </summary>
    Public Sub ObjetivoPruebasoControlInterno()
        If Left(Request("id"), 6) = "040405" Then
            lblobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblObjetivoevaluacionCI"))
        ElseIf Left(Request("id"), 6) = "040406" Then
            lblobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "ObjetivoPruebas"))
        ElseIf Left(Request("id"), 6) = "040407" Then
            lblobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "ObjetivoPruebas"))
        ElseIf Request("id") = "040408010301" Then
            lblobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "ObjetivoSeguimiento"))
        ElseIf Request("id") = "040408020301" Then
            lblobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "ObjetivoSeguimiento"))
        ElseIf Request("id") = "040408030301" Then
            lblobjetivoEvaluacionCI.Text = String.Format(Me.GetGlobalResourceObject("idioma", "ObjetivoSeguimiento"))
        End If
    End Sub

    ''' <summary>
    ''' Both phrase lists load every phrase, with a blank filter. They must be bound before
    ''' llenarTextoCarta selects the saved phrase ids.
    ''' </summary>
    Public Sub LlenarFrasesCortesia()
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, frasesCortesia As DataSet
        frasesCortesia = AudDaoCarta.ConsultarFrasesdeCortesia("")
        drpFraseCortesia.DataSource = frasesCortesia.Tables(0)
        drpFraseCortesia.DataTextField = "fraseCortesia"
        drpFraseCortesia.DataValueField = "idFraseCortesia"
        drpFraseCortesia.DataBind()
    End Sub

    Public Sub LlenarFrasesDespedida()
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, frasesDespedida As DataSet
        frasesDespedida = AudDaoCarta.ConsultarFrasesdeDespedida("")
        drpFraseDespedida.DataSource = frasesDespedida.Tables(0)
        drpFraseDespedida.DataTextField = "frasedespedida"
        drpFraseDespedida.DataValueField = "idFraseDespedida"
        drpFraseDespedida.DataBind()
    End Sub

    ''' <summary>
    ''' With a row whose five fields are all non-null, this restores the text tab and enables every
    ''' tab. A row with any null field gets the resource defaults for the paragraph and objective
    ''' instead, replacing whatever the user typed. No row at all leaves the boxes untouched. The
    ''' validation loader then runs in every case.
    ''' </summary>
    Public Sub llenarTextoCarta()
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarTextoCarta As DataSet
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        validarTextoCarta = AudDaoCarta.ConsultardatosTextoCarta(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text), "")
        If validarTextoCarta.Tables(0).Rows.Count > 0 Then
            If validarTextoCarta.Tables(0).Rows(0).Item("idFraseCortesia") IsNot DBNull.Value And validarTextoCarta.Tables(0).Rows(0).Item("parrafoInicial") IsNot DBNull.Value And validarTextoCarta.Tables(0).Rows(0).Item("objetivoevaluacionCI") IsNot DBNull.Value And validarTextoCarta.Tables(0).Rows(0).Item("idFraseDespedida") IsNot DBNull.Value And validarTextoCarta.Tables(0).Rows(0).Item("periodoRevisado") IsNot DBNull.Value Then
                drpFraseCortesia.SelectedValue = validarTextoCarta.Tables(0).Rows(0).Item("idFraseCortesia")
                txtParrafoInicial.Text = validarTextoCarta.Tables(0).Rows(0).Item("parrafoInicial")
                txtobjetivoEvaluacionCI.Text = validarTextoCarta.Tables(0).Rows(0).Item("objetivoevaluacionCI")
                drpFraseDespedida.SelectedValue = validarTextoCarta.Tables(0).Rows(0).Item("idFraseDespedida")
                txtPeriodoRevisado.Text = validarTextoCarta.Tables(0).Rows(0).Item("periodoRevisado")
                MenuPestanas.Items(1).Enabled = True
                MenuPestanas.Items(2).Enabled = True
                MenuPestanas.Items(3).Enabled = True
            Else
                cargarTextoObjetivoEvaluacion()
                CargarParafoInicial()
            End If
        End If
        llenarValidacionInformeCarta()
    End Sub

    Protected Sub btnGuardarTextoCarta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarTextoCarta.Click
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        AudDaoCarta.GuardarTextoCartaAuditoriaControlInterno(Left(Request("id"), 6), drpFraseCortesia.SelectedValue, txtParrafoInicial.Text, txtobjetivoEvaluacionCI.Text, drpFraseDespedida.SelectedValue, CInt(Request("idEmpresa")), CInt(Request("idEstudio")), txtPeriodoRevisado.Text, validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text))
        llenarDatosOrigen()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
    End Sub

    ''' <summary>
    ''' When a validator is stored, this selects it in the validation-position list and shows its
    ''' date. It also enables all tabs, since validation is the last stage. A null validator changes
    ''' nothing.
    ''' </summary>
    Public Sub llenarValidacionInformeCarta()
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, validarValidacionInforme As DataSet
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        validarValidacionInforme = AudDaoCarta.ConsultarValidacionInforme(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text), "")
        If validarValidacionInforme.Tables(0).Rows.Count > 0 Then
            If IsDBNull(validarValidacionInforme.Tables(0).Rows(0).Item("ValidadorInforme")) = False Then
                drpCargoValidacion.SelectedValue = validarValidacionInforme.Tables(0).Rows(0).Item("ValidadorInforme")
                txtFechaValidacionInforme.Text = validarValidacionInforme.Tables(0).Rows(0).Item("fechaValidacionInforme")
                MenuPestanas.Items(1).Enabled = True
                MenuPestanas.Items(2).Enabled = True
                MenuPestanas.Items(3).Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the company positions used for validation. Unlike the recipient list, an empty result
    ''' leaves the previous items in place.
    ''' </summary>
    Public Sub LlenarCargosValidacion()
        Dim servicioCargo As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo(), cargos As Com.Alvozo.LogicaNegocio.DsCargo
        cargos = servicioCargo.ConsultarCargoPoridEmpresa(Request("idEmpresa"), "", "")
        If cargos.Tables(0).Rows.Count > 0 Then
            drpCargoValidacion.DataSource = cargos
            drpCargoValidacion.DataTextField = cargos.TblCargo.nombreCargoColumn.ColumnName
            drpCargoValidacion.DataValueField = cargos.TblCargo.idCargoColumn.ColumnName
            drpCargoValidacion.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Saves the validating position and date, then reloads the cascade so all four tabs end
    ''' enabled once the validator is stored.
    ''' </summary>
    Protected Sub btnGuardarValidacionInforme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarValidacionInforme.Click
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        AudDaoCarta.GuardarValidacionInformeCartaAuditoriaControlInterno(Left(Request("id"), 6), drpCargoValidacion.SelectedValue, txtFechaValidacionInforme.Text, CInt(Request("idEmpresa")), CInt(Request("idEstudio")), validarNivel.Tables(0).Rows(0).Item("NivelInforme"), CInt(lblIdSitioSeleccionado.Text), CInt(lblIdEstudioArea.Text), CInt(lblFechaCorte.Text))
        llenarDatosOrigen()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
    End Sub

    Protected Sub btnCalendarioValidacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarioValidacion.Click
        CalendarValidacion.Visible = True
    End Sub

    Protected Sub CalendarValidacion_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarValidacion.SelectionChanged
        txtFechaValidacionInforme.Text = CalendarValidacion.SelectedDate
        CalendarValidacion.Visible = False
    End Sub

    ''' <summary>
    ''' Sends the report page every value that identifies the letter, including the level queried
    ''' now and the site, area and cut-off ids kept in the labels.
    ''' </summary>
    Protected Sub btnImprimirCartaentrega_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimirCartaentrega.Click
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim validarNivel As DataSet = AudDaoCarta.ConsultarNivelCartaEntrega(Request("id"))
        Response.Redirect("~/Reportes/audEtapa5/CartaEntrega.aspx" & "?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario") & "&NivelInforme=" & validarNivel.Tables(0).Rows(0).Item("NivelInforme") & "&idSitioSeleccionado=" & Me.lblIdSitioSeleccionado.Text & "&idEstudioArea=" & Me.lblIdEstudioArea.Text & "&idFechaCorte=" & Me.lblFechaCorte.Text)
    End Sub

    ''' <summary>
    ''' Builds a new red bold style for each rendered day and applies it only to weekend cells.
    ''' </summary>
    Protected Sub calendarFechaOrigen_DayRender(sender As Object, e As DayRenderEventArgs) Handles calendarFechaOrigen.DayRender
        Dim estilo As New Style()
        estilo.ForeColor = Drawing.Color.Red
        estilo.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(estilo)
        End If
    End Sub
    Protected Sub CalendarValidacion_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles CalendarValidacion.DayRender
        Dim estilo As New Style()
        estilo.ForeColor = Drawing.Color.Red
        estilo.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(estilo)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the recipient-name list consistent with the chosen position.
    ''' </summary>
    Protected Sub drpCargo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpCargo.SelectedIndexChanged
        LlenarFuncionarios(drpCargo.SelectedValue)
    End Sub

    Protected Sub drpAuditor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpAuditor.SelectedIndexChanged
        LlenarCargosRemitente(drpAuditor.SelectedValue)
    End Sub

    ''' <summary>
    ''' Carries company, user, page id, study and module "AR" to the position maintenance page.
    ''' </summary>
    Protected Sub btnMantenimientoCargos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoCargos.Click
        Response.Redirect("~/Configuracion/ListarCargos.aspx" & "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR" & "&idEstudio=" & Request("idEstudio"))
    End Sub

    Protected Sub btnMantenimientoFuncionarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoFuncionarios.Click
        Response.Redirect("~/Configuracion/ListarFuncionario.aspx" & "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR" & "&idEstudio=" & Request("idEstudio"))
    End Sub

    ''' <summary>
    ''' A search needs a criterion of "codigo" or "descripcion". A code search also needs numeric
    ''' text: for example, "12a" fails IsNumeric, so an error is shown and the full position list is
    ''' restored. A description search is passed through as typed, including empty text.
    ''' </summary>
    Protected Sub btnBuscarCargos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarCargos.Click
        If Not rblCriterio.SelectedValue = "descripcion" And Not rblCriterio.SelectedValue = "codigo" Then
            lblDebeSeleccionarCriterio.Text = (String.Format(Me.GetGlobalResourceObject("idioma", "lblSeleccionCriterio")))
            lblDebeSeleccionarCriterio.Visible = True
        Else
            If rblCriterio.SelectedValue = "codigo" Then
                If IsNumeric(txtCriterio.Text) Then
                    LlenarCargosporid(txtCriterio.Text, drpCargo, lblNoCargos, lblCodigoNoValido, "destinatario")
                    lblCodigoNoValido.Visible = False
                Else
                    lblCodigoNoValido.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                    lblCodigoNoValido.Visible = True
                    lblNoCargos.Visible = False
                    LlenarCargosdestinatario()
                End If


            ElseIf rblCriterio.SelectedValue = "descripcion" Then
                LlenarCargosBuscadescripcion(txtCriterio.Text, drpCargo, lblNoCargos, lblCodigoNoValido, "destinatario")
            End If
            lblDebeSeleccionarCriterio.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by the recipient and validation tabs, which pestana selects. A match binds the
    ''' filtered positions, and on the recipient tab it also reloads the officials. No match shows
    ''' the "lblNoExiste" message and rebinds the full list for that tab.
    ''' </summary>
    Public Sub LlenarCargosBuscadescripcion(ByVal Criterio As String, ByVal drpCargoSel As DropDownList, ByVal lblNoCargos As Label, ByVal lblCodigoNoValido As Label, ByVal pestana As String)
        Dim servicioCargo As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo(), cargos As Com.Alvozo.LogicaNegocio.DsCargo
        cargos = servicioCargo.ConsultarCargoPoridEmpresa(Request("idEmpresa"), "", Criterio)
        If cargos.Tables(0).Rows.Count > 0 Then
            drpCargoSel.DataSource = cargos
            drpCargoSel.DataTextField = cargos.TblCargo.nombreCargoColumn.ColumnName
            drpCargoSel.DataValueField = cargos.TblCargo.idCargoColumn.ColumnName
            drpCargoSel.DataBind()

            If pestana = "destinatario" Then
                LlenarFuncionarios(drpCargoSel.SelectedValue)
            End If
            lblNoCargos.Visible = False
            lblCodigoNoValido.Visible = False
        Else
            lblNoCargos.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoCargos.Visible = True
            lblCodigoNoValido.Visible = False
            If pestana = "destinatario" Then
                LlenarCargosdestinatario()
            ElseIf pestana = "validacion" Then
                LlenarCargosValidacion()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The code goes in the second filter argument and the description search uses the third. On no
    ''' match, the full list for the tab named by pestana is restored, as in the description search.
    ''' </summary>
    Public Sub LlenarCargosporid(ByVal Criterio As String, ByVal drpCargo As DropDownList, ByVal lblNoCargos As Label, ByVal lblCodigoNoValido As Label, ByVal pestana As String)
        Dim servicioCargo As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo(), cargos As Com.Alvozo.LogicaNegocio.DsCargo
        cargos = servicioCargo.ConsultarCargoPoridEmpresa(Request("idEmpresa"), Criterio, "")
        If cargos.Tables(0).Rows.Count = 0 Then
            lblNoCargos.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoCargos.Visible = True
            lblCodigoNoValido.Visible = False
            If pestana = "destinatario" Then
                LlenarCargosdestinatario()
            ElseIf pestana = "validacion" Then
                LlenarCargosValidacion()
            End If
        Else
            drpCargo.DataSource = cargos
            drpCargo.DataTextField = cargos.TblCargo.nombreCargoColumn.ColumnName
            drpCargo.DataValueField = cargos.TblCargo.idCargoColumn.ColumnName
            drpCargo.DataBind()
            lblNoCargos.Visible = False
            lblCodigoNoValido.Visible = False
        End If
    End Sub

    Protected Sub btnMantenimientoCargos0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoCargos0.Click
        Response.Redirect("~/Configuracion/ListarCargos.aspx" & "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR" & "&idEstudio=" & Request("idEstudio"))
    End Sub

    ''' <summary>
    ''' Same flow as the recipient search, but it targets the validation-position list and the
    ''' controls suffixed with 0.
    ''' </summary>
    Protected Sub btnBuscarCargos0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarCargos0.Click
        If Not rblCriterio0.SelectedValue = "descripcion" And Not rblCriterio0.SelectedValue = "codigo" Then
            lblDebeSeleccionarCriterio0.Text = (String.Format(Me.GetGlobalResourceObject("idioma", "lblSeleccionCriterio")))
            lblDebeSeleccionarCriterio0.Visible = True
        Else
            If rblCriterio0.SelectedValue = "codigo" Then
                If IsNumeric(txtCriterio0.Text) Then
                    LlenarCargosporid(txtCriterio0.Text, drpCargoValidacion, lblNoCargos0, lblCodigoNoValido0, "validacion")
                    lblCodigoNoValido0.Visible = False
                Else
                    lblCodigoNoValido0.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                    lblCodigoNoValido0.Visible = True
                    lblNoCargos0.Visible = False
                    LlenarCargosValidacion()
                End If
            ElseIf rblCriterio0.SelectedValue = "descripcion" Then
                LlenarCargosBuscadescripcion(txtCriterio0.Text, drpCargoValidacion, lblNoCargos0, lblCodigoNoValido0, "validacion")
            End If
            lblDebeSeleccionarCriterio0.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Searches the assigned auditors by code or description. A non-numeric code shows an error and
    ''' reloads the assigned auditors through CargarAuditoresAsignados, which also refreshes the
    ''' sender positions.
    ''' </summary>
    Protected Sub btnBuscarUsuarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarUsuarios.Click
        If Not rblCriterioUsuarios.SelectedValue = "descripcion" And Not rblCriterioUsuarios.SelectedValue = "codigo" Then
            lblDebeSeleccionarCriterioUsuarios.Text = (String.Format(Me.GetGlobalResourceObject("idioma", "lblSeleccionCriterio")))
            lblDebeSeleccionarCriterioUsuarios.Visible = True
        Else
            If rblCriterioUsuarios.SelectedValue = "codigo" Then
                If IsNumeric(txtCriterioUsuarios.Text) Then
                    LlenarUsuariosporid(txtCriterioUsuarios.Text, drpAuditor, lblNoUsuarios, lblCodigoNoValidoUsuarios)
                    lblCodigoNoValidoUsuarios.Visible = False
                Else
                    lblCodigoNoValidoUsuarios.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                    lblCodigoNoValidoUsuarios.Visible = True
                    lblNoUsuarios.Visible = False
                    CargarAuditoresAsignados()
                End If
            ElseIf rblCriterioUsuarios.SelectedValue = "descripcion" Then
                LlenarUsuariosBuscadescripcion(txtCriterioUsuarios.Text, drpAuditor, lblNoUsuarios, lblCodigoNoValidoUsuarios)
            End If
            lblDebeSeleccionarCriterioUsuarios.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The description goes in the fifth argument of the assignment query. On no match, only the
    ''' message is shown and the auditor list keeps its previous items.
    ''' </summary>
    Public Sub LlenarUsuariosBuscadescripcion(ByVal Criterio As String, ByVal drpUsuario As DropDownList, ByVal lblNoUsuarios As Label, ByVal lblCodigoNoValido As Label)
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, usuarios As DataSet
        usuarios = AudDaoCarta.consultarAsignaciondeResponsabilidadesyAuditoresRegionales(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), "", Criterio)
        If usuarios.Tables(0).Rows.Count > 0 Then
            drpUsuario.DataSource = usuarios
            drpUsuario.DataTextField = "Auditor"
            drpUsuario.DataValueField = "idUsuario"
            drpUsuario.DataBind()
            lblNoUsuarios.Visible = False
            lblCodigoNoValido.Visible = False
        Else
            lblNoUsuarios.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoUsuarios.Visible = True
            lblCodigoNoValido.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The code goes in the fourth argument of the same query. As with the description search, no
    ''' match leaves the auditor list unchanged.
    ''' </summary>
    Public Sub LlenarUsuariosporid(ByVal Criterio As String, ByVal drpUsuario As DropDownList, ByVal lblNoUsuarios As Label, ByVal lblCodigoNoValido As Label)
        Dim AudDaoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria, usuarios As DataSet
        usuarios = AudDaoCarta.consultarAsignaciondeResponsabilidadesyAuditoresRegionales(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), Criterio, "")
        If usuarios.Tables(0).Rows.Count = 0 Then
            lblNoUsuarios.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoUsuarios.Visible = True
            lblCodigoNoValido.Visible = False
        Else
            drpUsuario.DataSource = usuarios
            drpUsuario.DataTextField = "Auditor"
            drpUsuario.DataValueField = "idUsuario"
            drpUsuario.DataBind()
            lblNoUsuarios.Visible = False
            lblCodigoNoValido.Visible = False
        End If
    End Sub

End Class
