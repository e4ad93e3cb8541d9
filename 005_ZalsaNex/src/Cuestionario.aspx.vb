Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEvaluacionRiesgos

Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports System.Web
Imports Com.Alvozo.Web
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Resources


Partial Class Cuestionario
    Inherits BasePage

    Public Shared dsRespuestaSustantiva As New DSRespuestaPruebaSustantiva

    ''' <summary>
    ''' Returns the answer staged for the current user, kept in Session under
    ''' "dsRespuestaSustantiva" so it survives between postbacks. The first read in a session
    ''' creates an empty DSRespuestaPruebaSustantiva and stores it, so callers never get Nothing.
    ''' </summary>
    Private ReadOnly Property RespuestaSustantivaSesion() As DSRespuestaPruebaSustantiva
        Get
            Dim ds As DSRespuestaPruebaSustantiva = TryCast(Session("dsRespuestaSustantiva"), DSRespuestaPruebaSustantiva)
            If ds Is Nothing Then
                ds = New DSRespuestaPruebaSustantiva
                Session("dsRespuestaSustantiva") = ds
            End If
            Return ds
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The labels, drop-downs and grids filled here live in view state, so this setup runs only
        ' on the first request. Postbacks reuse the stored ids and list items.
        If Not Page.IsPostBack Then
            lblResponderCuestionario.Text = GetGlobalResourceObject("Menu", "m0404070201")
            ' The company and study ids come from the query string and are copied into hidden
            ' labels. Every later query and redirect reads the ids from these labels, not from
            ' Request.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
            End If
            If Not IsNothing(Request.Item("IdEstudio")) Then
                lblIdEstudio.Text = Request.Item("IdEstudio")
            End If

            lblExito.Text = GetGlobalResourceObject("Idioma", "lblExito")

            ' Permisos must run before CargarSitio because it fills lblIdPerfil, and CargarSitio
            ' reads that label to decide whether to filter sites by the current user.
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)
            Permisos()
            ' The report button starts disabled. CargarCuestionario enables it only once the grid
            ' has rows.
            btnReporte.Enabled = False
            CargarSitio()
            CargarMotivosIncumplimiento()

            'Carga Menu
            Dim wucMenu As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)

            ' The menu links carry the company, user and study ids so the other pages open on the
            ' same study.
            wucMenu.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, lblIdEstudio.Text, lblIdEmpresa.Text)
            wucMenu.RutaPagina("0404070201", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)

        End If
        ' This runs on every request, and Load runs before postback event handlers. A handler that
        ' sets lblExito.Visible = True therefore shows the message only in that one response.
        lblExito.Visible = False
    End Sub

    ''' <summary>
    ''' Disables editing in two cases: the stage state EstadoE7 is "T", or the user's profile in
    ''' this company is one of three listed values. It also stores the profile id for later checks.
    ''' </summary>
    Private Sub Permisos()
        Dim daoEtapaNueve As New audDaoCierreEtapas
        Dim dsEstadoEtapaNueve As DataSet
        ' Reads row 0 of the stage state with no empty check, so the query must return a row for
        ' the study.
        dsEstadoEtapaNueve = daoEtapaNueve.ConsultarEstadoEtapa(Request("idEstudio"))

        If (dsEstadoEtapaNueve.Tables(0).Rows(0).Item("EstadoE7") = "T") Then
            btnAgregar.Enabled = False
            btnGuardarRespuesta.Enabled = False
            ' gvCifra is empty on the first load, so this loop has no effect there.
            ' CargarCuestionario calls Permisos again after binding so the new drop-downs get
            ' disabled.
            For Each row As GridViewRow In gvCifra.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    Dim drpRespuesta As DropDownList = row.FindControl("drpRespuesta")
                    drpRespuesta.Enabled = False
                End If
            Next row
        End If
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario As DataSet
        dsPerfilUsuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        ' Team leader, company manager and profile 6 get the same read-only treatment as a
        ' finished stage. Any other profile leaves the controls as they are.
        Select Case dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil")
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6
                btnAgregar.Enabled = False
                btnGuardarRespuesta.Enabled = False
                For Each row As GridViewRow In gvCifra.Rows
                    If row.RowType = DataControlRowType.DataRow Then
                        Dim drpRespuesta As DropDownList = row.FindControl("drpRespuesta")
                        drpRespuesta.Enabled = False
                    End If
                Next row
        End Select
        ' lblIdPerfil is read later by CargarSitio (profile 17) and by gvCifra_RowDataBound
        ' (read-only profiles).
        lblIdPerfil.Text = dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil")
    End Sub

    ''' <summary>
    ''' Shows the study and company names from the first TblEstudio row returned for the study id.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim serviceControlador As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim EstudioDS As DsEstudio

        EstudioDS = serviceControlador.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = EstudioDS.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = EstudioDS.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Loads the audit techniques for the selected site into drpTecnicasVerificacion and marks each
    ''' one finished or in study. It then loads that technique's questionnaire and refreshes the
    ''' status of every site. If the site has no techniques, the list, grid and status are left
    ''' unchanged.
    ''' </summary>
    Private Sub CargarTecnica()
        Dim dsTecnicasVerificacion As DataSet
        Dim daoTecnica As New DaoTecnicaAuditoria
        dsTecnicasVerificacion = daoTecnica.ConsultarTecnicaAuditoriaSeleccionadaE7(lblIdEstudio.Text, "", drpSitio.SelectedValue, "")


        If dsTecnicasVerificacion.Tables(0).Rows.Count > 0 Then
            drpTecnicasVerificacion.DataSource = dsTecnicasVerificacion.Tables(0)
            drpTecnicasVerificacion.DataTextField = "descripcionLista"
            drpTecnicasVerificacion.DataValueField = "idTecnica"
            drpTecnicasVerificacion.DataBind()
            ' Selects the first technique so that CargarCuestionario has a value to query with.
            drpTecnicasVerificacion.SelectedIndex = 0
            Dim i As Integer, j As Integer
            For j = 0 To drpTecnicasVerificacion.Items.Count - 1
                ' Both known status suffixes are removed before the finished suffix is added, so
                ' repeated calls never stack suffixes. For example, "X - <finished>" becomes "X"
                ' and then "X - <finished>" again.
                drpTecnicasVerificacion.Items(j).Text = Replace(drpTecnicasVerificacion.Items(j).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
                drpTecnicasVerificacion.Items(j).Text = Replace(drpTecnicasVerificacion.Items(j).Text, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
                drpTecnicasVerificacion.Items(j).Text = drpTecnicasVerificacion.Items(j).Text & " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM")
            Next
            Dim daoCuestionario As New audDaoCuestionario
            Dim DatosEnCero As DataSet
            ' This query returns the technique and key-figure rows of the site that are still in
            ' study. Each technique id found in it has its finished label swapped for the in-study
            ' label.
            DatosEnCero = daoCuestionario.SitioTecnicaCifraSinMotivo(lblIdEmpresa.Text, lblIdEstudio.Text, drpSitio.SelectedValue)

            Dim drow As DataRow
            For Each drow In DatosEnCero.Tables(0).Rows
                For i = 0 To drpTecnicasVerificacion.Items.Count - 1
                    If drow.Item("idTecnicaAuditoriaSeleccionada") = drpTecnicasVerificacion.Items(i).Value Then
                        drpTecnicasVerificacion.Items(i).Text = Replace(drpTecnicasVerificacion.Items(i).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))
                    End If
                Next
            Next
            ' The questionnaire depends on the technique selected above, so it must be loaded
            ' after the list is bound.
            CargarCuestionario()
            VerificaEstado()
        End If

    End Sub

    ''' <summary>
    ''' Fills drpSitio with the study's selected sites and tags each one " (E5)" or " (E6)". It then
    ''' cascades into CargarTecnica for the first site.
    ''' </summary>
    Private Sub CargarSitio()
        Dim dsSitios As DataSet
        Dim dsSitio As DataSet
        Dim Daositio As New DaoSitio
        Dim Cadena As String
        ' For profile 17 the current user id is passed to restrict the sites. Otherwise an empty
        ' string is passed. IIf evaluates both branches, so the session must hold a Sesion object
        ' either way.
        Cadena = IIf(lblIdPerfil.Text = 17, CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), "")

        ' Only the first six characters of the "id" query parameter are passed to the site query.
        dsSitios = Daositio.ConsultarSitioSeleccionadosCheckList(lblIdEstudio.Text, Left(Request("id"), 6), "", Cadena)
        If dsSitios.Tables(0).Rows.Count > 0 Then
            drpSitio.DataSource = dsSitios.Tables(0)
            drpSitio.DataTextField = "nombreSitio"
            drpSitio.DataValueField = "idSitioSeleccionado"
            drpSitio.DataBind()

            Dim Item As ListItem
            For Each Item In drpSitio.Items
                dsSitio = Daositio.ConsultaSitioPorId("", Item.Value)
                ' A site whose idSitioDebilidad is DBNull gets " (E5)", otherwise " (E6)". Row 0
                ' is read directly, so each site id must resolve to a row.
                If IsDBNull(dsSitio.Tables(0).Rows(0).Item("idSitioDebilidad")) Then
                    Item.Text = Item.Text + " (E5)"
                Else
                    Item.Text = Item.Text + " (E6)"
                End If
            Next
            CargarTecnica()
        End If
    End Sub

    ''' <summary>
    ''' Binds gvCifra to the answers for the selected company, study, technique and site. It enables
    ''' the report button only when there are rows, then calls Permisos again to lock the newly
    ''' created row controls.
    ''' </summary>
    Private Sub CargarCuestionario()
        Dim daoCuestionario As New audDaoCuestionario
        Dim dsCuestionario As DataSet
        dsCuestionario = daoCuestionario.Respuesta(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), drpTecnicasVerificacion.SelectedValue, drpSitio.SelectedValue)

        gvCifra.DataSource = dsCuestionario.Tables(0)
        gvCifra.DataBind()

        If dsCuestionario.Tables(0).Rows.Count > 0 Then
            btnReporte.Enabled = True
        Else
            btnReporte.Enabled = False
        End If
        Permisos()
    End Sub

    ''' <summary>
    ''' Runs once per bound row. Each data row gets its own answer drop-down, filled by a separate
    ''' ConsultarRespuesta query for the company.
    ''' </summary>
    Protected Sub gvCifra_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvCifra.RowDataBound
        Dim daoRespuesta As New DaoRespuesta
        Dim daoCuestionario As New audDaoCuestionario
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblIdRespuestaEmpresa As Label
            Dim lblValorRespuesta As Label

            lblIdRespuestaEmpresa = CType(e.Row.FindControl("lblIdRespuestaEmpresa"), Label)
            lblValorRespuesta = CType(e.Row.FindControl("lblValorRespuesta"), Label)

            Dim row As GridViewRow = CType(e.Row.Cells(1).NamingContainer(), GridViewRow)
            Dim drpRespuesta As DropDownList = CType(row.FindControl("drpRespuesta"), DropDownList)

            Dim dsRespuesta As DsRespuesta = daoRespuesta.ConsultarRespuesta(lblIdEmpresa.Text)
            For Each dr As DataRow In dsRespuesta.TblRespuesta.Rows
                ' Descriptions are replaced with localized resource text chosen by the code in
                ' descripcionA. For example, "N" uses the "NS" resource. Codes other than the four
                ' listed keep their stored description.
                Select Case dr("descripcionA")
                    Case "S"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "S")
                    Case "CS"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "CS")
                    Case "SAV"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "SAV")
                    Case "N"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "NS")

                End Select
            Next
            drpRespuesta.DataSource = dsRespuesta
            drpRespuesta.DataValueField = dsRespuesta.TblRespuesta.idRespuestaEmpresaColumn.ColumnName
            drpRespuesta.DataTextField = dsRespuesta.TblRespuesta.descripcionColumn.ColumnName
            drpRespuesta.DataBind()

            ' Adds the empty choice. drpRespuesta_OnSelectedIndexChanged treats an empty
            ' SelectedValue as removing the row's answer.
            WebCambios.adicionaVacioADropDownSeleccione(drpRespuesta)


            Dim idTecnicaAuditoria As Label
            idTecnicaAuditoria = CType(e.Row.FindControl("lblIdTecnicaAuditoriaControl"), Label)

            Dim idCifraCritica As Label
            idCifraCritica = CType(e.Row.FindControl("lblIdCifraCritica"), Label)

            ' The reasons link is shown for any lblValorRespuesta text other than "0" or "1". For
            ' example, "2" shows the link and "1" hides it.
            If lblValorRespuesta.Text <> "0" And lblValorRespuesta.Text <> "1" Then
                Dim lnkAsignarMotivo As LinkButton
                lnkAsignarMotivo = e.Row.FindControl("lnkAsignarMotivos")
                lnkAsignarMotivo.Visible = True
            Else
                Dim lnkAsignarMotivo As LinkButton
                lnkAsignarMotivo = e.Row.FindControl("lnkAsignarMotivos")
                lnkAsignarMotivo.Visible = False
            End If

            ' This repeats the read-only profile check from Permisos, because the drop-downs are
            ' recreated on every bind.
            If lblIdPerfil.Text = Sesion.perfilEnum.Lider_del_equipo Or lblIdPerfil.Text = Sesion.perfilEnum.Gestor_de_empresa Or lblIdPerfil.Text = 6 Then
                drpRespuesta.Enabled = False
            Else
                drpRespuesta.Enabled = True
            End If

            ' Reselects the answer stored for the row. If that id is not among the bound options,
            ' setting SelectedValue throws, the exception is swallowed, and the row keeps its
            ' default item.
            If lblIdRespuestaEmpresa.Text <> "" Then
                Try
                    drpRespuesta.SelectedValue = lblIdRespuestaEmpresa.Text
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the site reloads its techniques, which in turn reloads the questionnaire and the
    ''' status markers.
    ''' </summary>
    Protected Sub drpSitio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSitio.SelectedIndexChanged
        CargarTecnica()
    End Sub

    ''' <summary>
    ''' Changing the technique reloads the grid for the same site and recomputes the finished and
    ''' in-study markers.
    ''' </summary>
    Protected Sub drpTecnicasVerificacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTecnicasVerificacion.SelectedIndexChanged
        CargarCuestionario()
        VerificaEstado()
    End Sub

    Protected Sub btnGuardarRespuesta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarRespuesta.Click
        GuardaCometario()
    End Sub


    ''' <summary>
    ''' Recomputes the finished and in-study markers for all sites and techniques and saves each
    ''' site's state as "E" or "T". It then updates the menu completion through SiteMapDao.
    ''' MenuLimite, when given, replaces the computed upper menu code.
    ''' </summary>
    Private Sub VerificaEstado(Optional ByVal MenuLimite As String = "")
        Dim daoCuestionario As New audDaoCuestionario
        Dim daoSitios As New DaoSitio
        Dim DatosEnCero As DataSet
        Dim dao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        lblSinMotivo.Text = ""
        Dim i As Integer, j As Integer, k As Integer, l As Integer
        ' Every site and technique is first reset to the finished suffix. Only those that still
        ' have rows without a reason are switched to in study below.
        For i = 0 To drpSitio.Items.Count - 1
            drpSitio.Items(i).Text = Replace(drpSitio.Items(i).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
            drpSitio.Items(i).Text = Replace(drpSitio.Items(i).Text, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
            drpSitio.Items(i).Text = drpSitio.Items(i).Text & " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM")
        Next
        For j = 0 To drpTecnicasVerificacion.Items.Count - 1
            drpTecnicasVerificacion.Items(j).Text = Replace(drpTecnicasVerificacion.Items(j).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
            drpTecnicasVerificacion.Items(j).Text = Replace(drpTecnicasVerificacion.Items(j).Text, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
            drpTecnicasVerificacion.Items(j).Text = drpTecnicasVerificacion.Items(j).Text & " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM")
        Next
        Dim vandera As Boolean = False
        DatosEnCero = daoCuestionario.SitioTecnicaCifraSinMotivo(lblIdEmpresa.Text, lblIdEstudio.Text, drpSitio.SelectedValue)
        Dim drow As DataRow
        ' One query per site. A site with any row gets state "E" and the in-study label, a site
        ' with none gets "T". Techniques are relabeled only from the rows of the currently
        ' selected site.
        For k = 0 To drpSitio.Items.Count - 1
            DatosEnCero = daoCuestionario.SitioTecnicaCifraSinMotivo(lblIdEmpresa.Text, lblIdEstudio.Text, drpSitio.Items(k).Value)
            daoSitios.ActualizaEstadoSitio(drpSitio.Items(k).Value, IIf(DatosEnCero.Tables(0).Rows.Count > 0, "E", "T"))
            If DatosEnCero.Tables(0).Rows.Count > 0 Then
                drpSitio.Items(k).Text = Replace(drpSitio.Items(k).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))
                For l = 0 To drpTecnicasVerificacion.Items.Count - 1
                    For Each drow In DatosEnCero.Tables(0).Rows
                        If drpTecnicasVerificacion.Items(l).Value = drow.Item("idTecnicaAuditoriaSeleccionada") And drpSitio.Items(k).Value = drpSitio.SelectedValue Then
                            drpTecnicasVerificacion.Items(l).Text = Replace(drpTecnicasVerificacion.Items(l).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))
                        End If
                    Next
                Next
                ' vandera records whether at least one site still has rows without a reason. It
                ' decides which branch below runs.
                vandera = True
            End If
        Next

        Dim UltimoMenu As String
        Dim CodigoMenu As String
        If Not vandera Then
            UltimoMenu = dao.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
            ' The menu codes are compared as strings of equal length, which orders them like
            ' numbers. "0404070301" is kept, while "0404070101" is raised to "0404070202".
            CodigoMenu = IIf(UltimoMenu > "0404070202", UltimoMenu, "0404070202")
            If MenuLimite <> "" Then
                CodigoMenu = MenuLimite
            End If
            Dim l_resAuditoria As Integer
            ' With no site in study, the menu states from "0404070201" up to CodigoMenu are set to
            ' "T".
            dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070201", CodigoMenu)
        Else
            ' At least one site is in study here. Answer rows without a reason are deleted for the
            ' selected site before the grid is reloaded. DatosEnCero now holds the rows returned
            ' for the last site in drpSitio.
            daoCuestionario.BorrarRespuestaSinMotivo(lblIdEmpresa.Text, lblIdEstudio.Text, drpSitio.SelectedValue)
            Dim drows As DataRow
            For Each drows In DatosEnCero.Tables(0).Rows
                For k = 0 To drpSitio.Items.Count - 1
                    If drows.Item("idSitioSeleccionado") = drpSitio.Items(k).Value Then
                        drpSitio.Items(k).Text = Replace(drpSitio.Items(k).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))
                    End If
                Next
            Next
            CargarCuestionario()
            ' drpSitio.SelectedIndex is used as an index, so a site must be selected. That always
            ' holds once CargarSitio has bound at least one site.
            If drpSitio.Items(drpSitio.SelectedIndex).Text.Contains(GetGlobalResourceObject("Idioma", "lblEnEstudio")) Then
                daoSitios.ActualizaEstadoSitio(drpSitio.SelectedValue, "E")
            End If
            ' If any site still shows the finished suffix, the menu states are updated once, the
            ' same way as the branch above, and the loop exits.
            For Each litem As ListItem In drpSitio.Items
                If litem.Text.Contains(GetGlobalResourceObject("Idioma", "lblTerminadoM")) Then
                    Dim UltimoMenu1 As String
                    Dim CodigoMenu1 As String

                    UltimoMenu1 = dao.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
                    CodigoMenu1 = IIf(UltimoMenu1 > "0404070202", UltimoMenu1, "0404070202")
                    If MenuLimite <> "" Then
                        CodigoMenu1 = MenuLimite
                    End If
                    Dim l_resAuditoria As Integer
                    dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070201", CodigoMenu1)
                    Exit For
                End If
            Next
        End If

        ' The menu is rebuilt so it reflects the states just written.
        Dim wucMenu As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
        wucMenu.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, lblIdEstudio.Text, lblIdEmpresa.Text)

    End Sub

    ''' <summary>
    ''' Saves the comment typed in each grid row that has a stored answer. A row's DataKey holds its
    ''' idRespuesta, so rows whose key is DBNull and rows with an empty comment are skipped.
    ''' </summary>
    Private Sub GuardaCometario()
        Dim daoCuestionario As New audDaoCuestionario
        Dim Texto As String
        Dim grv As GridViewRow

        For Each grv In gvCifra.Rows
            Texto = CType(grv.FindControl("txtComentario"), TextBox).Text
            If Texto <> "" Then
                If Not IsDBNull(gvCifra.DataKeys(grv.RowIndex).Value) Then
                    daoCuestionario.ActualizaComentario(gvCifra.DataKeys(grv.RowIndex).Value, Texto)
                End If
            End If
        Next grv
        lblExito.Visible = True
        ' Passing "0404070201" caps the menu update at that code instead of the computed last
        ' menu.
        VerificaEstado("0404070201")
    End Sub

    ''' <summary>
    ''' Handles a change of a row's answer. An empty choice deletes the stored answer and its
    ''' reasons. A choice with valorRespuesta 5 is saved at once. Any other choice is only staged in
    ''' the session, and the reasons view opens so btnAgregar_Click can save it with at least one
    ''' reason.
    ''' </summary>
    Protected Sub drpRespuesta_OnSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim daoCuestionario As New audDaoCuestionario
        Dim lblDescripcionControl As Label
        Dim drpRespuesta As DropDownList = CType(sender, DropDownList)
        Dim row As GridViewRow = CType(drpRespuesta.NamingContainer, GridViewRow)
        Dim idRespuestaEmpresa As Object
        Dim servicio As IConfiguracionElementoSGR
        idRespuestaEmpresa = drpRespuesta.SelectedValue

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim lblIdRespuestaEmpresa As Label = CType(row.FindControl("lblIdRespuestaEmpresa"), Label)
        Dim lblIdTecnicaAuditoriaControl As Label = CType(row.FindControl("lblIdTecnicaAuditoriaControl"), Label)
        Dim lblIdCifraCritica As Label = CType(row.FindControl("lblIdCifraCritica"), Label)
        Dim txtComentario As TextBox = CType(row.FindControl("txtComentario"), TextBox)
        lblDescripcionControl = CType(row.FindControl("lblDescripcionControl"), Label)

        Dim lblCifraC As Label
        lblCifraC = row.FindControl("lblCifraC")
        Dim val As Integer
        If Not drpRespuesta.SelectedValue = "" Then
            Dim dsRespuesta As DsRespuesta
            ' The numeric valorRespuesta of the chosen option decides the path below.
            dsRespuesta = servicio.ConsultarRespuestaPorIdRespuestaEmpresa(idRespuestaEmpresa)
            val = dsRespuesta.TblRespuesta(0).valorRespuesta

            ' The session dataset holds a single row at index 0, which is overwritten on each
            ' change. Only the most recent selection is staged.
            Dim dsSesion As DSRespuestaPruebaSustantiva = RespuestaSustantivaSesion
            If dsSesion.TblRespuestaPruebaSustantiva.Rows.Count = 0 Then
                dsSesion.TblRespuestaPruebaSustantiva.AddTblRespuestaPruebaSustantivaRow(dsSesion.TblRespuestaPruebaSustantiva.NewTblRespuestaPruebaSustantivaRow())
            End If
            dsSesion.TblRespuestaPruebaSustantiva(0).idRespuesta = 0
            dsSesion.TblRespuestaPruebaSustantiva(0).idRespuestaEmpresa = CInt(drpRespuesta.SelectedValue)
            dsSesion.TblRespuestaPruebaSustantiva(0).idTecnicaAuditoria = CInt(lblIdTecnicaAuditoriaControl.Text)
            dsSesion.TblRespuestaPruebaSustantiva(0).idCifraCritica = CInt(lblIdCifraCritica.Text)
            dsSesion.TblRespuestaPruebaSustantiva(0).idSitio = CInt(drpSitio.SelectedValue)
            dsSesion.TblRespuestaPruebaSustantiva(0).Comentario = txtComentario.Text
            ' An idRespuesta of "0" marks the staged answer as not yet stored. btnAgregar_Click
            ' checks for this value before inserting it.
            lblIdRespuesta.Text = "0"

        Else
            Dim dsCuestionario As DataSet
            ' The stored answer is found by technique, key figure and site. Its reasons are
            ' deleted before the answer itself. If no answer is stored, only the status is
            ' recomputed.
            dsCuestionario = daoCuestionario.ConsultaRespuestaSustantiva(CInt(lblIdTecnicaAuditoriaControl.Text), CInt(lblIdCifraCritica.Text), CInt(drpSitio.SelectedValue))

            If dsCuestionario.Tables(0).Rows.Count > 0 Then
                daoCuestionario.EliminaNoConformidad(dsCuestionario.Tables(0).Rows(0)("idRespuesta"))
                daoCuestionario.EliminarRespuesta(CInt(dsCuestionario.Tables(0).Rows(0)("idRespuesta")))
            End If

            VerificaEstado("0404070201")

            Exit Sub
        End If

        If val = 5 Then
            ' The staged row is inserted and then read back by the same three keys to learn its
            ' new idRespuesta. Rows(0) assumes the insert produced a row.
            daoCuestionario.AgregaRespuesta(RespuestaSustantivaSesion.TblRespuestaPruebaSustantiva(0))

            Dim dsCuestionario As New DataSet
            dsCuestionario = daoCuestionario.ConsultaRespuestaSustantiva(CInt(lblIdTecnicaAuditoriaControl.Text), CInt(lblIdCifraCritica.Text), CInt(drpSitio.SelectedValue))
            lblIdRespuesta.Text = dsCuestionario.Tables(0).Rows(0)("idRespuesta")

            Dim lnkAsignarMotivo As LinkButton
            lnkAsignarMotivo = row.FindControl("lnkAsignarMotivos")
            lnkAsignarMotivo.Visible = False

            ' An answer with value 5 keeps no reasons, so any existing reasons for it are removed
            ' and its reasons link is hidden.
            daoCuestionario.EliminaNoConformidad(lblIdRespuesta.Text)
            lblExito.Visible = True

            VerificaEstado("0404070201")
            row.Focus()
        Else
            ' All reason checkboxes are cleared because the staged answer has no reasons yet. The
            ' headings strip the status suffixes from the site and technique names.
            For Each rowMotivo As GridViewRow In gvListaMotivos.Rows
                Dim chkSeleccionMotivo As CheckBox
                chkSeleccionMotivo = rowMotivo.FindControl("chkSeleccionMotivo")
                chkSeleccionMotivo.Checked = False
            Next rowMotivo
            Dim sitio As String = Replace(drpSitio.Items(drpSitio.SelectedIndex).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
            sitio = Replace(sitio, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
            lblSitioPrueba.Text = GetGlobalResourceObject("Idioma", "SitioPrueba") & ": " & sitio
            Dim tecnicaauditoria As String = Replace(drpTecnicasVerificacion.Items(drpTecnicasVerificacion.SelectedIndex).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
            tecnicaauditoria = Replace(tecnicaauditoria, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
            lblTecnicaAuditoria.Text = GetGlobalResourceObject("Idioma", "TecnicaVerificacion") & ": " & tecnicaauditoria

            Dim cifracritica As String = lblDescripcionControl.Text
            Dim cifrac As String = lblCifraC.Text
            lblCifra.Text = GetGlobalResourceObject("Idioma", "CifraCritica") & ": " & cifrac & " - " & cifracritica
            mvCuestionario.SetActiveView(vwMotivo)
        End If
    End Sub

    ''' <summary>
    ''' The "SELECCIONAR" command opens the reasons view for an already stored answer and pre-checks
    ''' its current reasons. Only ExceptionLogicaNegocio is caught and ignored; any other exception
    ''' propagates.
    ''' </summary>
    Protected Sub gvCifra_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvCifra.RowCommand

        Try
            Select Case e.CommandName
                Case "SELECCIONAR"
                    Dim cifracritica As String
                    Dim cifrac As String
                    Dim tecnicaauditoria As String
                    Dim rows As GridViewRow = CType(CType(e.CommandSource, LinkButton).NamingContainer, GridViewRow)
                    ' The clicked row's DataKey is its idRespuesta. btnAgregar_Click later
                    ' attaches reasons to this id.
                    lblIdRespuesta.Text = gvCifra.DataKeys(rows.RowIndex).Value
                    Dim daoCuestionario As New audDaoCuestionario
                    Dim dsMotivos As DataSet = daoCuestionario.ConsultarNoConformidad(lblIdRespuesta.Text)

                    For Each rowMotivo As GridViewRow In gvListaMotivos.Rows
                        Dim chkSeleccionMotivo As CheckBox = rowMotivo.FindControl("chkSeleccionMotivo")
                        chkSeleccionMotivo.Checked = False
                        For Each dr As DataRow In dsMotivos.Tables(0).Rows
                            ' The second cell of gvListaMotivos must render the idMotivo for this
                            ' match to work. The inner loop stops at the first matching reason.
                            If rowMotivo.Cells(1).Text = dr("idMotivo") Then
                                chkSeleccionMotivo.Checked = True
                                Exit For
                            End If
                        Next dr
                    Next rowMotivo
                    Dim sitio As String = Replace(drpSitio.Items(drpSitio.SelectedIndex).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
                    sitio = Replace(sitio, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
                    lblSitioPrueba.Text = GetGlobalResourceObject("Idioma", "SitioPrueba") & ": " & sitio
                    tecnicaauditoria = Replace(drpTecnicasVerificacion.Items(drpTecnicasVerificacion.SelectedIndex).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
                    tecnicaauditoria = Replace(tecnicaauditoria, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
                    lblTecnicaAuditoria.Text = GetGlobalResourceObject("Idioma", "TecnicaVerificacion") & ": " & tecnicaauditoria
                    cifracritica = CType(rows.FindControl("lblDescripcionControl"), Label).Text
                    cifrac = CType(rows.FindControl("lblCifraC"), Label).Text
                    lblCifra.Text = GetGlobalResourceObject("Idioma", "CifraCritica") & ": " & cifrac & " - " & cifracritica
                    mvCuestionario.SetActiveView(vwMotivo)
            End Select
        Catch ex As ExceptionLogicaNegocio

        End Try

    End Sub

    ''' <summary>
    ''' The selected report value is matched against 2, 3 and 4, and each redirects to a report page
    ''' with the company, study and user ids. Any other value does nothing.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim sReporte As String = drpReportes.SelectedValue

        Select Case sReporte
            Case 2 'Generar Hoja Listado Chequeo Vulnerabilidades
                Response.Redirect("~/Reportes/audEtapa7/ListaChequeo.aspx?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario") + "&Formato=D&Sitio=''")

            Case 3 'Generar Reporte de las NoConformidadedes
                Response.Redirect("~/Reportes/audEtapa7/MotivoNoConformidad.aspx?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario"))

            Case 4 'Generar Hoja Listado Chequeo Amenazas
                Response.Redirect("~/Reportes/audEtapa7/ListaChequeoAmenaza.aspx?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario"))

        End Select
    End Sub

    Public Sub CargarMotivosIncumplimiento()
        'Se carga los motivos que auditor puede asignar como incumplimiento a la
        'ejecucion de la prueba sustantiva
        Dim daoCuestionario As New audDaoCuestionario
        Dim motivosNoConformidad As DataSet

        ' The reasons are loaded once on the first request and kept in view state. If the study
        ' has none, only the local "SinMotivo" message is shown.
        motivosNoConformidad = daoCuestionario.ConsultaMotivoNoConformidad(CInt(lblIdEstudio.Text))

        If motivosNoConformidad.Tables(0).Rows.Count > 0 Then
            gvListaMotivos.DataSource = motivosNoConformidad.Tables(0)
            gvListaMotivos.DataBind()
            gvListaMotivos.Visible = True
            lblNoMotivos.Visible = False

        Else
            lblNoMotivos.Text = String.Format(GetLocalResourceObject("SinMotivo").ToString)
            lblNoMotivos.Visible = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Saves the reasons checked for the current answer. If lblIdRespuesta is "0", the staged
    ''' session answer is inserted first and its new id read back. Nothing is saved and a warning
    ''' appears when no reason is checked.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Dim chkSeleccionMotivo As CheckBox
        Dim daoCuestionario As New audDaoCuestionario
        Dim lblSeleccionMotivo As Label
        Dim i As Integer = 0
        Dim haySeleccion As Boolean = False

        For Each row As GridViewRow In gvListaMotivos.Rows
            chkSeleccionMotivo = row.FindControl("chkSeleccionMotivo")
            If chkSeleccionMotivo.Checked Then
                If lblIdRespuesta.Text = "0" Then
                    'Debe guardar la respuesta
                    Dim idTecnicaAuditoria As Integer = RespuestaSustantivaSesion.TblRespuestaPruebaSustantiva(0).idTecnicaAuditoria
                    Dim idCifraCritica As Integer = RespuestaSustantivaSesion.TblRespuestaPruebaSustantiva(0).idCifraCritica
                    ' The technique and key figure are taken from the staged row, not the grid,
                    ' because the row that opened the view is no longer at hand.
                    daoCuestionario.AgregaRespuesta(RespuestaSustantivaSesion.TblRespuestaPruebaSustantiva(0))

                    Dim dsCuestionario As New DataSet
                    dsCuestionario = daoCuestionario.ConsultaRespuestaSustantiva(idTecnicaAuditoria, idCifraCritica, CInt(drpSitio.SelectedValue))

                    lblIdRespuesta.Text = dsCuestionario.Tables(0).Rows(0)("idRespuesta")

                End If
                haySeleccion = True
                Exit For
            End If

        Next
        lblDebeSeleccionarMotivo.Visible = Not haySeleccion

        If haySeleccion Then
            ' Each unchecked reason is unlinked from the answer. Each checked reason is deleted
            ' and then added again, so saving twice does not create duplicate links.
            For Each row As GridViewRow In gvListaMotivos.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    chkSeleccionMotivo = row.FindControl("chkSeleccionMotivo")
                    lblSeleccionMotivo = row.FindControl("lblSeleccionMotivo")
                    If Not chkSeleccionMotivo.Checked Then
                        daoCuestionario.EliminaNoConformidad(lblSeleccionMotivo.Text, lblIdRespuesta.Text)
                    End If
                    If chkSeleccionMotivo.Checked Then
                        daoCuestionario.EliminaNoConformidad(lblSeleccionMotivo.Text, lblIdRespuesta.Text)
                        daoCuestionario.AgregaNoConformidad(lblSeleccionMotivo.Text, lblIdRespuesta.Text)
                    End If
                End If
            Next row
            lblExito.Visible = True
            ' The grid is reloaded so the reasons link and status markers match the saved reasons.
            ' The view then returns to the questionnaire.
            CargarCuestionario()
            VerificaEstado("0404070201")
            mvCuestionario.SetActiveView(vwCuestionario)
        End If

    End Sub

    Protected Sub btnMantenimientoMotivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoMotivos.Click
        ' Opens the reasons maintenance page and forwards the current ids and the original query
        ' parameters unchanged.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE6/ListarMotivosInCumplimiento.aspx?idEstudio=" & lblIdEstudio.Text & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idSitioSeleccionado=" & Request("idSitioSeleccionado") & "&idTecnicaAuditoriaControl=" & Request("idTecnicaAuditoriaControl") & "&id=" & Request("id") & "&idRespuestaEmpresa=" & Request("idRespuestaEmpresa"))
    End Sub

    ''' <summary>
    ''' The page heading follows the active view: the menu title for the questionnaire, and the
    ''' reasons title for the reasons view.
    ''' </summary>
    Private Sub vwCuestionario_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwCuestionario.Activate
        lblResponderCuestionario.Text = GetGlobalResourceObject("Menu", "m0404070201")

    End Sub

    Private Sub vwMotivo_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwMotivo.Activate
        lblResponderCuestionario.Text = GetGlobalResourceObject("Idioma", "MotivosNoConformidad")
    End Sub
End Class
