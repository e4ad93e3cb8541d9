Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao

Partial Class CaracterizacionAplicacionB
    Inherits BasePage

    ''' <summary>
    ''' Page fields start at zero on every request. Page_Load copies idEmpresa and idEstudio back
    ''' from lblIdEmpresa and lblIdEstudio so that postback handlers such as
    ''' GuardarCaracterizacionAplicacion still see the ids set on the first load.
    ''' </summary>
    Dim idEmpresa, idEstudio, idTipoEstudio As Integer
    ''' <summary>
    ''' Set to True only by GuardarCaracterizacionAplicacion after the service call returns without
    ''' a business exception. btnGuardar_Click reads it straight after that call, in the same
    ''' request, to decide whether to update the menu states.
    ''' </summary>
    Dim guardado As Boolean = False

    'Se ejecuta al terminar de  cargar la página y muestra la información
    'cuando la pagina carga por primera vez
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The menu, areas and saved data are loaded only on the first GET. Postbacks do not rebind
        ' the grid or refill the text boxes, so the save reads what the user posted.
        If Not IsPostBack Then
            'ubica la página en el mapa del menu.
            Dim encabezado As EncabezadoAudap = Me.Master
            ' The menu links carry the same company, user and study values, concatenated exactly
            ' as they were received in the request.
            Dim pagina As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            encabezado.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("04040202", pagina)
            'Ini Se carga el idEmpresa y el idEstudio
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The string is converted implicitly to Integer, so a non-numeric IdEmpresa raises
                ' an InvalidCastException at this point.
                idEmpresa = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                ' Areas, the existing characterization and the names load only when IdEstudio is
                ' present. Without it, only the id labels below are set.
                idEstudio = Request("IdEstudio")
                'Se obtiene las areas registradas en el estudio
                LlenarDatosAreas(idEmpresa)
                'Se verifica si existe una caracterizacion para el estudio y se cargan los datos.
                If ExisteCaracterizacion(Request("IdEstudio")) Then
                    ' Fills lblIdAplicacion and the text boxes. A filled lblIdAplicacion makes a
                    ' later save send that id instead of 0.
                    CargarCaracterizacionAplicacion(Request("IdEstudio"))
                End If

                'Se carga los datos del estudio y la empresa
                obtenerNombreEmpresaAndEstudio(idEstudio)

            End If
            ' These labels keep the ids across postbacks. lblIdEstudio is set here after
            ' CargarCaracterizacionAplicacion, so the query-string value is the one that is kept.
            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudio.Text = Request("IdEstudio")

            'Fin Se carga el idEmpresa y el idEstudio

        End If
        ' Runs on every request. An empty label leaves the field at 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If
        ' The caption is the local resource text followed by the global asterisk resource, and it
        ' is rebuilt on every request.
        lblDependenciaUsuaria.Text = Me.GetLocalResourceObject("lblDependenciaUsuaria") & GetGlobalResourceObject("Idioma", "lblAsterisco")
        ' Both checks run on every request, postbacks included, so the menu state and the
        ' btnGuardar lock are evaluated again on each round trip.
        ValidarEstados()
        validarPermisos()

    End Sub
    ''' <summary>
    ''' Disables btnGuardar when the user's profile for this company is one of the listed profiles,
    ''' or when the stage state EstadoE5 is "T". It redirects to the no-permission page when there
    ''' is no session or no profile row.
    ''' </summary>
    Sub validarPermisos()
        'Traer estados del estudio y el perfil del usuario para hacer la validacion

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim ds As DataSet = dao.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)
        If sesionUsuario Is Nothing Then
            ' Response.Redirect(String) ends the response, so the profile lookup below never runs
            ' with a null session.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        Dim dsUsu As DataSet
        Dim peticionUsua As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        dsUsu = peticionUsua.PerfilUsuario(sesionUsuario.IdUsuario.ToString(), Request("idEmpresa"), 0)
        If dsUsu.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If


        ' Only the first profile row is checked. Or evaluates every operand, so ds also needs a
        ' first row even when the profile already matches.
        If dsUsu.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsUsu.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsUsu.Tables(0).Rows(0).Item("idPerfil") = 17 _
            Or ds.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets menu states to "T" and reloads the menu. When the highest finished step is below the id
    ''' query value and the study has areas, the range ends at 04040203. When the study has no
    ''' areas, the range ends at 04040202. In any other case nothing changes.
    ''' </summary>
    Sub ValidarEstados()

        Dim encabezado As EncabezadoAudap = Me.Master

        'Se Obtienen las areas del estudio
        Dim peticionArea As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioArea
        ' Only the number of area rows is used, and it decides which branch below runs.
        Dim dsArea As DsEstudioArea = peticionArea.ConsultarAreasPorIdEstudio(Request("idEstudio"), "")

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim ds As DataSet = dao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' maximo is compared with the trimmed id value through late binding, which converts the
        ' string to a number. For example, maximo 3 and id "5" take the first branch when the
        ' study has at least one area.
        If (ds.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) And dsArea.TblEstudioArea.Rows.Count > 0) Then
            'Actualiza los estados de los menus cuando alcanza la ultima pagina
            Dim peticion As New SiteMapDao
            peticion.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040203")
            Dim paginaMenu As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' The menu is reloaded after the state update so this response already shows the new
            ' states.
            encabezado.CargarMenu("0404", 8, paginaMenu, Request("idEstudio"), Request("idEmpresa"))
        ElseIf dsArea.TblEstudioArea.Rows.Count = 0 Then
            Dim peticion As New SiteMapDao
            peticion.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040202")
            Dim paginaMenu As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            encabezado.CargarMenu("0404", 8, paginaMenu, Request("idEstudio"), Request("idEmpresa"))
        End If

    End Sub

    ''' <summary>
    ''' The study id comes from the query string, not from the idEstudio field. When no area rows
    ''' come back, the grid is hidden and lblNoArea is shown instead.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEmpresa As Integer)

        'Carga las areas del estudio en el Data Grid.
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        'Obtiene las areas del estudio
        Dim ds As DsEstudioArea = servicio.ConsultarAreasEstudios(Request("idEstudio"), idEmpresa)

        If ds.Tables(0).Rows.Count > 0 Then
            gvListaArea.DataSource = ds
            gvListaArea.DataBind()
            gvListaArea.Visible = True
            lblNoArea.Visible = False
        Else
            gvListaArea.Visible = False
            lblNoArea.Visible = True
        End If

    End Sub

    'Valida que hay una regitro previo de Caracterizacion
    Private Function ExisteCaracterizacion(ByVal idEstudio As Integer)
        'Aqui se consultan las Caracterizacion existentes
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' The function has no declared return type, so callers get the service's answer as Object.
        Dim existe As Boolean
        existe = servicio.ConsultarExistenciaCaracterizacion(idEstudio)
        Return existe
    End Function

    'Carga los Datos de la caracterización de la aplicación
    Private Sub CargarCaracterizacionAplicacion(ByVal idEstudio As Integer)
        'Si hay al menos una caracterizacion existente la consulta
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        ' Any exception, including an empty TblAplicacion, is caught and ignored. The text boxes
        ' keep their current text and lblIdAplicacion stays empty, so a later save sends
        ' idAplicacion 0.
        Try
            'Se trae la información de la caracterización de la aplicación si existe alguna
            Dim dsDatosAplicacion As DsAplicacion = servicio.CargarAplicacion(idEstudio)
            lblIdAplicacion.Text = dsDatosAplicacion.TblAplicacion(0).idAplicacion
            lblIdEstudio.Text = dsDatosAplicacion.TblAplicacion(0).idEstudio
            txtInterna.Text = dsDatosAplicacion.TblAplicacion(0).normatividadInterna
            txtExterna.Text = dsDatosAplicacion.TblAplicacion(0).normatividadExterna
            txtIndicador.Text = dsDatosAplicacion.TblAplicacion(0).indicador
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Server validators must pass before saving. The menu states are updated only when the save
    ''' set guardado.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        'Valida si el servidor si los valiadores Sever-Side validarón OK
        If Me.Page.IsValid Then
            'Invoca el método que guarda la caracterización de la aplicación
            GuardarCaracterizacionAplicacion()
            ' guardado stays False when no area was selected or when the service raised a business
            ' exception.
            If guardado Then
                'Actualiza los estados de los menus
                Dim encabezado As EncabezadoAudap = Me.Master
                Dim peticionSiteMap As New SiteMapDao
                peticionSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040202")
                Dim linkPagina As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0404", 8, linkPagina, Request("idEstudio"), Request("idEmpresa"))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds a one-row DsAplicacion from the form, plus a DsEstudioArea with one row per grid row
    ''' that is checked or already linked. Both are saved only when at least one row is checked.
    ''' </summary>
    Private Sub GuardarCaracterizacionAplicacion()
        Dim dsDatosAplicacion As DsAplicacion = New DsAplicacion

        'agrega una nueva fila
        dsDatosAplicacion.TblAplicacion.AddTblAplicacionRow(dsDatosAplicacion.TblAplicacion.NewTblAplicacionRow)

        ' An empty lblIdAplicacion means no characterization was loaded, so 0 is sent.
        If lblIdAplicacion.Text <> "" Then
            dsDatosAplicacion.TblAplicacion(0).idAplicacion = lblIdAplicacion.Text
        Else
            dsDatosAplicacion.TblAplicacion(0).idAplicacion = 0
        End If
        dsDatosAplicacion.TblAplicacion(0).idEstudio = lblIdEstudio.Text
        dsDatosAplicacion.TblAplicacion(0).normatividadInterna = txtInterna.Text
        dsDatosAplicacion.TblAplicacion(0).normatividadExterna = txtExterna.Text
        dsDatosAplicacion.TblAplicacion(0).indicador = txtIndicador.Text
        'SE CREA UN SET DE DATOS DONDE SE GUARDARÁN LAS AREAS SELECCIONADAS PARA LA APLICACION
        Dim dsAreas As DsEstudioArea = New DsEstudioArea
        Dim cont As Integer = 0

        Dim ch As CheckBox
        Dim idArea As Integer
        Dim lblIdEstudioArea As Label

        ' The session is read here without a check. validarPermisos in Page_Load has already
        ' redirected when the session is missing.
        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)
        Dim idUsuario As Integer = sesionUsuario.IdUsuario


        'AGREGAMOS LAS AREAS ADMINISTRATIVAS AL DATASET
        For Each row As GridViewRow In gvListaArea.Rows
            ' Header and footer rows have no chkArea or lblIdEstudioArea, so they are skipped.
            If row.RowType = DataControlRowType.DataRow Then
                ch = CType(row.FindControl("chkArea"), CheckBox)
                lblIdEstudioArea = CType(row.FindControl("lblIdEstudioArea"), Label)
                'labels para recuperar los datos de la propiedad key () del gridView

                If ch.Checked = True Or lblIdEstudioArea.Text <> "0" Then
                    'Agregamos una fila a la tabla de Estudio Area
                    dsAreas.TblEstudioArea.AddTblEstudioAreaRow(dsAreas.TblEstudioArea.NewTblEstudioAreaRow)
                    ' Linked rows (id not "0") are sent even when unchecked, with seleccionado
                    ' False. Example: A checked with id "0", B unchecked with id "12", C unchecked
                    ' with id "0" gives two rows, A (0, True) and B (12, False). C is left out.
                    If lblIdEstudioArea.Text <> "0" Then
                        dsAreas.TblEstudioArea(cont).idEstudioArea = CInt(lblIdEstudioArea.Text)
                    Else
                        dsAreas.TblEstudioArea(cont).idEstudioArea = 0
                    End If
                    ' The area id is the text of the second cell. Non-numeric text makes CInt
                    ' throw.
                    idArea = CInt(row.Cells(1).Text)
                    dsAreas.TblEstudioArea(cont).idArea = idArea
                    ' Uses the idEstudio field that Page_Load restored from lblIdEstudio.
                    dsAreas.TblEstudioArea(cont).idEstudio = idEstudio
                    dsAreas.TblEstudioArea(cont).seleccionado = ch.Checked
                    dsAreas.TblEstudioArea(cont).idUsuario = idUsuario
                    ' cont equals the number of rows added so far, so TblEstudioArea(cont) always
                    ' addresses the row that was just added.
                    cont += 1
                End If

            End If
        Next

        'GUARDAR LA CARACTERIZACION Y LAS AREAS DE LA APLICACION
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' Only ExceptionLogicaNegocio is handled here. Any other exception propagates out of the
        ' click handler.
        Try
            ' Counts only checked rows. In the A/B/C example cont2 is 1, so the save goes ahead.
            Dim cont2 As Integer = 0
            For Each row As DsEstudioArea.TblEstudioAreaRow In dsAreas.TblEstudioArea.Rows
                If row.seleccionado = True Then
                    cont2 += 1
                End If
            Next
            'Si selecciono al menos una area
            If cont2 > 0 Then
                ' Both datasets are passed in a single service call.
                servicio.GuardarCaracterizacionAplicacionB(dsDatosAplicacion, dsAreas)
                guardado = True
                lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                ' After a successful save, Guardar and Cancelar are hidden and Modificar is shown.
                ' Modificar reloads the page for further edits.
                btnGuardar.Visible = False
                btnModificar.Visible = True
                btnCancelar.Visible = False
                lblNoSeleccionArea.Visible = False
            Else
                ' This branch is reached only when cont2 is 0, so the selection message is always
                ' shown.
                If cont2 = 0 Or gvListaArea.Rows.Count = 0 Then
                    lblNoSeleccionArea.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblSeleccionArea"))
                    lblNoSeleccionArea.Visible = True
                End If
            End If
        Catch ex As ExceptionLogicaNegocio
            ' The user control lists the business errors, and the buttons return to their editing
            ' state.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnModificar.Visible = False
        End Try

    End Sub
    ''' <summary>
    ''' Pre-checks the rows already linked to the study. It runs on each DataBind, which happens
    ''' only on the first load.
    ''' </summary>
    Protected Sub gvListaArea_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaArea.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim ch As CheckBox
            ch = CType(e.Row.FindControl("chkArea"), CheckBox)

            Dim lblIdEstudioArea As Label
            lblIdEstudioArea = CType(e.Row.FindControl("lblIdEstudioArea"), Label)

            If lblIdEstudioArea.Text <> "0" Then
                ch.Checked = True
            End If

        End If

    End Sub
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModificar.Click
        ' A fresh GET with the same ids reloads the saved data and shows btnGuardar again.
        Response.Redirect("CaracterizacionAplicacionB.aspx?IdEstudio=" + Request("idEstudio") + "&IdEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
    End Sub
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Returns to the URL that another page stored under the session key paginaVolver.
        Response.Redirect(Session("paginaVolver"))
    End Sub

    Protected Sub btnAreas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAreas.Click
        ' The modulo value is sent with its single quotes as written.
        Response.Redirect("~/Configuracion/ListarAreasOrganizacionales.aspx?IdEstudio=" + Request("idEstudio") + "&IdEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&modulo='AR'" + "&id=" + Request("id"))
    End Sub

    ''' <summary>
    ''' Valid when the posted length fits txtInterna.MaxLength. The message text is formatted with
    ''' that limit.
    ''' </summary>
    Protected Sub cvInterna_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) Handles cvInterna.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtInterna.MaxLength)
        cvInterna.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtInterna.MaxLength)
    End Sub
    Protected Sub cvExterna_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) Handles cvExterna.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtExterna.MaxLength)
        cvExterna.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtExterna.MaxLength)
    End Sub
    Protected Sub cvIndicador_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) Handles cvIndicador.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtIndicador.MaxLength)
        cvIndicador.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtIndicador.MaxLength)
    End Sub
    Protected Sub lnkAnterior_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkAnterior.Click
        ' Goes to the previous step of the characterization, keeping the same ids.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/audCaracterizacionAplicacionA.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
    End Sub

    ''' <summary>
    ''' Reads the first study row, so a study with no row raises an exception here.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsDatosEstudio As Com.Alvozo.LogicaNegocio.DsEstudio = servicio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio(0).nombreEmpresa
    End Sub

End Class
