Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.UI.WebControls
Public Class ListarOtrosRecursos
    Inherits BasePage

    Dim OtrosRecursos As New audDaoOtrosRecursos
   

    ''' <summary>
    ''' Page_Load builds a query string from idEmpresa, idUsuario and idEstudio on the first
    ''' request, then loads the master menu and the page path from it. When IdEmpresa is present, it
    ''' also binds the grid, shows the company and study names, and may import planning records.
    ''' validarPermisos runs on every request, including postbacks, so the delete links and the save
    ''' button are restricted again whenever the page is rebuilt.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ObjDaoOtrosRecursos As New audDaoOtrosRecursos
        If Not IsPostBack Then
            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim pagina As String

            ' For example, idEmpresa=3, idUsuario=7 and idEstudio=12 give
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12". A missing parameter is Nothing, and VB
            ' concatenates Nothing as an empty string, so the key is still written with no value.
            pagina = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & _
                      "&idEstudio=" & Request("idEstudio")
            master.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("IdEmpresa"))
            master.RutaPagina("0404010203", pagina)
            ' The Request indexer looks the key up in the query string, form, cookies and server
            ' variables without regard to case, so "IdEmpresa" and "idEmpresa" find the same
            ' value.
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosOtrosRecursos()
                obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
                ' This call runs last because it can redirect back to this page, and
                ' Response.Redirect ends the current response. In that case validarPermisos below
                ' does not run on this request; it runs on the reloaded page instead.
                ValidarSiUnTrabajovieneDeplaneacion()
            End If
        End If
        validarPermisos()

    End Sub


    ''' <summary>
    ''' Copies planning records into the study only when the study has no other-resource rows of its
    ''' own, its audit record has a non-empty idTrabajo, and planning holds rows for the study.
    ''' After copying, it rebinds the grid, may mark stage states, and reloads this page with the
    ''' same parameters, including id.
    ''' </summary>
    Public Sub ValidarSiUnTrabajovieneDeplaneacion()
        Dim ObjDaoEstados As New audDaoEstadosEtapas

        Dim ObjSiteMapDao As New SiteMapDao
        Dim ObjConsultarMaximopasoTerminado As DataSet
        Dim ConsultarOtrosRecursosDePlaneacion As DataSet
        Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
        Dim pagina As String

        Dim ConsultadoOtrosRecursos As DataSet = OtrosRecursos.ConsultarOtrosRecursos(Request("idEmpresa"),
                                                              Request("idEstudio"))

        ' Any existing row skips the whole import. Because of this, a study is only filled from
        ' planning while its list is still empty, and later loads do not copy the same rows again.
        If ConsultadoOtrosRecursos.Tables(0).Rows.Count = 0 Then
            Dim ObjDaoAuditoriaEstudio As New DaoAuditoriaEstudio

            Dim ObjConsultarAuditoria As DataSet = ObjDaoAuditoriaEstudio.ConsultarAuditoriaEstudio(Request("idEmpresa"),
                                                           Request("idEstudio"), "", "")

            If ObjConsultarAuditoria.Tables(0).Rows.Count > 0 Then
                Dim IdTrabajo As String = ""
                ' A DBNull idTrabajo leaves IdTrabajo as an empty string, so a study without
                ' linked work never reaches the copy step.
                If Not IsDBNull(ObjConsultarAuditoria.Tables(0).Rows(0).Item("idTrabajo")) Then
                    IdTrabajo = ObjConsultarAuditoria.Tables(0).Rows(0).Item("idTrabajo")
                End If

                If IdTrabajo <> "" Then
                    ConsultarOtrosRecursosDePlaneacion = OtrosRecursos.ConsultarsiExistenOtrosRecursosdePlaneacion(Request("idEstudio"))
                    If ConsultarOtrosRecursosDePlaneacion.Tables(0).Rows.Count > 0 Then

                        ' The grid is rebound right after the copy so that
                        ' gvListaOtrosRecursos.Rows.Count in the condition below counts the copied
                        ' rows.
                        OtrosRecursos.InsertarOtrosRecursosDesdePlaneacion(Request("idEstudio"))
                        LlenarDatosOtrosRecursos()

                        ObjConsultarMaximopasoTerminado = ObjDaoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"),
                                                                                                   Request("idEmpresa"))

                        ' Both sides of And are evaluated. The state update happens only when the
                        ' stored "maximo" is below the trimmed id parameter and the grid shows at
                        ' least one row.
                        If ObjConsultarMaximopasoTerminado.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) And gvListaOtrosRecursos.Rows.Count > 0 Then

                            ' Sets state "T" for the given code range. The menu is then reloaded
                            ' with the same parameters so it reflects the new state.
                            ObjSiteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"),
                                                            "T", "0404010101", "0404010401")
                            pagina = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" _
                                              & Request("idUsuario")
                            master.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("idEmpresa"))
                        End If
                        Response.Redirect("ListarOtrosRecursos.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Disables saving and hides each delete link when the first profile row of the session user
    ''' for this company matches one of the listed profiles or 17, or when the study's EstadoE5 is
    ''' "T". A user with no profile row for the company is sent to the no-permissions page instead.
    ''' </summary>
    Public Sub validarPermisos()
        Dim ObjCierreEtapa As New audDaoCierreEtapas
        Dim ObjConsultarEstado As DataSet = ObjCierreEtapa.ConsultarEstadoEtapa(Request("idEstudio"))


        Dim ObjDaoUsuario As New DaoUsuario
        ' The user comes from the session object, not from the idUsuario query parameter.
        ' Session(WebCambios.DATOS_SESION) must hold a Sesion for the cast to succeed.
        Dim ConsultarPerfiles As DataSet = ObjDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If ConsultarPerfiles.Tables(0).Rows.Count = 0 Then
            ' The redirect ends the response, so the Rows(0) reads below are not reached when the
            ' profile table is empty.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Or evaluates every comparison, and only the first profile row is checked.
        ' ObjConsultarEstado.Tables(0).Rows(0) is read as well, so a state row is expected for the
        ' study.
        If ConsultarPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ConsultarPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or _
              ConsultarPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or ConsultarPerfiles.Tables(0).Rows(0).Item("idPerfil") = 17 Or _
             ObjConsultarEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnGuardar.Enabled = False

            ' This acts only on the rows currently bound, and only data rows contain lnkEliminar.
            ' Any rebind creates new rows, which is why the paging handler calls this method again
            ' after DataBind.
            For Each rowGrid As GridViewRow In gvListaOtrosRecursos.Rows
                If rowGrid.RowType = DataControlRowType.DataRow Then
                    CType(rowGrid.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
        End If


    End Sub


    ''' <summary>
    ''' Uses the same maximum-step test as ValidarSiUnTrabajovieneDeplaneacion. If that test passes
    ''' and the grid has rows, it marks states up to "0404010401". If the grid is empty, it marks
    ''' states up to "0404010203". If the grid has rows but the maximum is not below id, neither
    ''' branch runs and nothing changes. Either update reloads the master menu.
    ''' </summary>
    Public Sub ValidarEstados()

        Dim ObjDaoEstados As New audDaoEstadosEtapas
        Dim ObjSiteMapDao As New SiteMapDao
        Dim ObjConsultarMaximopasoTerminado As DataSet =
            ObjDaoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))

        If ObjConsultarMaximopasoTerminado.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) And gvListaOtrosRecursos.Rows.Count > 0 Then
            ObjSiteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010401")

            Dim pagina As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" _
                             & Request("idUsuario")


            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            master.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("idEmpresa"))
        ElseIf gvListaOtrosRecursos.Rows.Count = 0 Then

            ObjSiteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010203")

            Dim pagina As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" _
                                     & Request("idUsuario")
            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            master.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("idEmpresa"))
        End If

    End Sub

    ''' <summary>
    ''' Reads the rows for the current company and study again on every call. An empty result hides
    ''' the grid and shows the localized "Idioma" message; otherwise the grid is rebound and the
    ''' message is hidden.
    ''' </summary>
    Private Sub LlenarDatosOtrosRecursos()
        Dim ConsultadoOtrosRecursos As DataSet = OtrosRecursos.ConsultarOtrosRecursos(Request("idEmpresa"),
                                                              Request("idEstudio"))
        If ConsultadoOtrosRecursos.Tables(0).Rows.Count <= 0 Then
            Me.gvListaOtrosRecursos.Visible = False
            Me.lblNoeExisteInformacion.Text = String.Format(GetGlobalResourceObject("Idioma", "NoExistenOtorsRecursosenAuditoria"))
            Me.lblNoeExisteInformacion.Visible = True
        Else
            Me.gvListaOtrosRecursos.DataSource = ConsultadoOtrosRecursos.Tables(0)
            Me.gvListaOtrosRecursos.DataBind()
            Me.gvListaOtrosRecursos.Visible = True
            Me.lblNoeExisteInformacion.Visible = False
        End If
    End Sub

    'Carga el nombre de la empresa y el estudio en el label.
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        ' The study service is obtained from LocalizadorServicios rather than constructed here.
        Dim objSistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno =
            CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno),  _
                ISistemaGestionRiesgosEtapaUno)

        Dim datos As DsEstudio = objSistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = datos.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = datos.TblEstudio(0).nombreEmpresa

    End Sub


    ''' <summary>
    ''' CommandArgument carries the record id. EDITAR loads that record into the form and fills
    ''' txtId, so the next btnGuardar_Click takes the update branch. ELIMINAR deletes the record and
    ''' rebinds the list. Only ExceptionLogicaNegocio is shown in ucErroresLN.
    ''' </summary>
    Protected Sub gvListaOtrosRecursos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaOtrosRecursos.RowCommand
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim idOtrosRecursos As Integer = CInt(e.CommandArgument)
        Dim ObjDaoOtrosRecursos As New audDaoOtrosRecursos
        ' This local variable hides the page-level OtrosRecursos field inside this method.
        Dim OtrosRecursos As DataSet
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    OtrosRecursos = ObjDaoOtrosRecursos.ConsultarOtrosRecursosporId(idOtrosRecursos)
                    ' The edit key is taken from the idCosto column.
                    txtId.Text = OtrosRecursos.Tables(0).Rows(0).Item("idCosto")
                    txtDescripcion.Text = OtrosRecursos.Tables(0).Rows(0).Item("descripcion")
                    txtFechaConsumo.Text = OtrosRecursos.Tables(0).Rows(0).Item("fechaconsumo")
                    txtprecioUnidad.Text = OtrosRecursos.Tables(0).Rows(0).Item("preciounidad")
                    txtCantidad.Text = OtrosRecursos.Tables(0).Rows(0).Item("cantidad")
                    btnAdicionarOtroImpacto.Visible = False
                    btnGuardar.Visible = True
                    mvOtrosRecursos.SetActiveView(vwEdicion)
                Case "ELIMINAR"
                    ObjDaoOtrosRecursos.EliminarOtroRecursoporId(CType(e.CommandArgument, String))
                    LlenarDatosOtrosRecursos()
            End Select
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the data from the database on each page change. It sets PageIndex before DataBind so
    ''' the requested page is rendered, then reapplies validarPermisos to the newly created rows.
    ''' </summary>
    Protected Sub gvListaOtrosRecursos_PageIndexChanging(ByVal sender As Object,
                                                         ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaOtrosRecursos.PageIndexChanging
        Dim ObjDaoOtrosRecursos As New audDaoOtrosRecursos
        Dim ConsultadoOtrosRecursos As DataSet = ObjDaoOtrosRecursos.ConsultarOtrosRecursos(Request("idEmpresa"), Request("idEstudio"))
        gvListaOtrosRecursos.PageIndex = e.NewPageIndex
        gvListaOtrosRecursos.DataSource = ConsultadoOtrosRecursos.Tables(0)
        gvListaOtrosRecursos.DataBind()
        validarPermisos()
    End Sub

    'Oculta los controles de Adicionar Otros Recursos para mostrar un formulario.
    Protected Sub btnAgregarOtrosRecursos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarOtrosRecursos.Click
        ' Clearing txtId is what makes the following save insert rather than update.
        txtId.Text = ""
        txtDescripcion.Text = ""
        txtFechaConsumo.Text = ""
        txtprecioUnidad.Text = ""
        txtCantidad.Text = ""
        btnAdicionarOtroImpacto.Visible = False
        btnGuardar.Visible = True
        mvOtrosRecursos.SetActiveView(vwEdicion)
    End Sub

    ''' <summary>
    ''' Resets the form the same way as btnAgregarOtrosRecursos_Click but leaves the active view
    ''' unchanged.
    ''' </summary>
    Private Sub btnAdicionarOtroImpacto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroImpacto.Click
        txtId.Text = ""
        txtDescripcion.Text = ""
        txtFechaConsumo.Text = ""
        txtprecioUnidad.Text = ""
        txtCantidad.Text = ""
        btnAdicionarOtroImpacto.Visible = False
        btnGuardar.Visible = True
    End Sub

    'Guarda o actualiza los Otros recursos creados.
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Page.IsValid includes the cvdescripcion server check, so an overlong description stops
        ' the save here.
        If Not Page.IsValid Then Exit Sub
        Dim ObjDaoOtrosRecursos As New audDaoOtrosRecursos
        Try
            ' An empty id means insert. The returned id is stored in txtId, so saving the same
            ' form again updates that record instead of inserting a new one.
            If txtId.Text.Trim() = "" Then 'Inserta
                ' CDate, CDec and CInt convert using the current culture. Text they cannot parse
                ' raises InvalidCastException, which is not the ExceptionLogicaNegocio caught
                ' below.
                txtId.Text = ObjDaoOtrosRecursos.InsertarOtrosRecursos(Me.txtDescripcion.Text, CDate((Me.txtFechaConsumo.Text)), CDec(Me.txtprecioUnidad.Text), CInt(Me.txtCantidad.Text), CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
                LlenarDatosOtrosRecursos()
                mvOtrosRecursos.SetActiveView(vwConsulta)
            Else 'Actualiza
                ObjDaoOtrosRecursos.ActualizarOtrosRecursos(CInt(Me.txtId.Text.Trim()), Me.txtDescripcion.Text.Trim(), CDate((Me.txtFechaConsumo.Text)), CDec(Me.txtprecioUnidad.Text), CInt(Me.txtCantidad.Text), CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
                LlenarDatosOtrosRecursos()
                mvOtrosRecursos.SetActiveView(vwConsulta)
            End If
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = False
            ' After a successful save, the add button returns. On a business error, the handler
            ' below keeps btnGuardar visible so the user can retry.
            btnGuardar.Visible = False
            btnAdicionarOtroImpacto.Visible = True

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnAdicionarOtroImpacto.Visible = False
        End Try
    End Sub

    'para seleccionar la fecha del calendario
    Protected Sub CalendarfechaConsumo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendariofechaConsumo.SelectionChanged
        ' The date is written to the text box in the current culture's format, which CDate in
        ' btnGuardar_Click parses back with the same culture.
        txtFechaConsumo.Text = CalendariofechaConsumo.SelectedDate
        CalendariofechaConsumo.Visible = False
    End Sub

    'Muestra el calendario
    Protected Sub btnCalendariofechaConsumo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendariofechaConsumo.Click
        CalendariofechaConsumo.Visible = True
    End Sub

    'Redirecciona a la pagina del reporte.
    Protected Sub btnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Passes the same four parameters, including id, to the report page.
        Response.Redirect("~/Reportes/audEtapa1/OtrosRecursos.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") _
                              & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

    'Muestra los fines de semana
    Protected Sub CalendariofechaConsumo_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles CalendariofechaConsumo.DayRender

        ' A style is built for each rendered day cell, and only weekend days receive the red bold
        ' style.
        Dim skin As New Style
        skin.ForeColor = Drawing.Color.Red
        skin.Font.Bold = True
        If (e.Day.IsWeekend) Then
            e.Cell.ApplyStyle(skin)
        End If

    End Sub
    Protected Sub cvdescripcion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvdescripcion.ServerValidate
        ' The description length is checked against txtDescripcion.MaxLength, and the same limit
        ' is passed as the format argument of the localized error text.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtDescripcion.MaxLength)
        Me.cvdescripcion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtDescripcion.MaxLength)

    End Sub

End Class
