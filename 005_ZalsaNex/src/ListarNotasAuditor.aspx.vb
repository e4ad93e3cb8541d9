Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.ServiceLocator
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Remoting.Service
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Public Class ListarNotasAuditor
    Inherits ZalsaNex.BasePage

    Private parametros As String


#Region " Metodos "
    ''' <summary>
    ''' On the first request only, this builds the menu and breadcrumb, checks permissions and picks
    ''' the view, and fills the auditor dropdown and the user labels. Postbacks rely on ViewState to
    ''' keep these controls, so the grids are not rebound here.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim Sesion As Sesion = Session(WebCambios.DATOS_SESION)
            lblIdEmpresa.Text = Request("IdEmpresa")
            Dim master As encabezadoAudap = CType(Me.Master, encabezadoAudap)
            ' The query string is rebuilt from the incoming idEmpresa, idEstudio and idUsuario
            ' values and passed to the master page for menu and breadcrumb links. The field is set
            ' only in this branch, so it is empty on postbacks.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            master.RutaPagina(Request("id"), parametros)
            obtenerNombreEmpresaAndEstudio((CInt(Request("idEstudio"))))
            validarPermisos()
            CargarAuditoresAsignados()

            Dim daoUsuario1 As New DaoUsuario

            ' The first row of the user/study query supplies the user id and profile. The user id
            ' label is later used as the comment author in btnAdicionaComentario_Click.
            Dim ds1 As DataSet = daoUsuario1.ConsultarUsuarioEstudio(Request("idUsuario"), Request("idEmpresa"), "")

            lblIdUsuario.Text = ds1.Tables(0).Rows(0)("idUsuario")
            lblPerfilUsuario.Text = ds1.Tables(0).Rows(0)("idPerfil")

        End If
    End Sub

    ''' <summary>
    ''' Binds the dropdown to the users assigned to this company, study and step, showing the
    ''' Auditor column and storing idUsuario as the value. It runs only on the first load, and the
    ''' items survive postbacks, so EDITAR and VERRESPUESTA can later select a row's idModificador
    ''' among them.
    ''' </summary>
    Protected Sub CargarAuditoresAsignados()

        Dim daonota As New audDaoNotasauditor
        Dim ds As DataSet = daonota.consultarAsignaciondeResponsabilidadesyConToDos(Request("idEmpresa"), Request("IdEstudio"), Request("id"))
        drpauditor.DataSource = ds
        drpauditor.DataTextField = "Auditor"
        drpauditor.DataValueField = "idUsuario"

        drpauditor.DataBind()

    End Sub
#End Region


    ''' <summary>
    ''' Decides what the current user may do and which view opens. It redirects away unless a
    ''' session exists whose user matches idUsuario and that user has a profile in the company.
    ''' Response.Redirect ends the response, so nothing below runs in those cases.
    ''' </summary>
    Public Sub validarPermisos()
        Dim cierreEtapasDao As New audDaoCierreEtapas
        Dim ds As DataSet = cierreEtapasDao.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim daoUsuario As New DaoUsuario
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        If sesion Is Nothing OrElse CStr(sesion.IdUsuario) <> Request("idUsuario") Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        Dim ds1 As DataSet = daoUsuario.PerfilUsuario(sesion.IdUsuario, Request("idEmpresa"), 0)

        If ds1.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Este perfil puede ver pero no anular ni editar, anular
        If ds1.Tables(0).Rows(0)("idPerfil") = Global.ZalsaNex.Sesion.perfilEnum.Gestor_de_empresa Or ds1.Tables(0).Rows(0)("idPerfil") = Global.ZalsaNex.Sesion.perfilEnum.Lider_del_equipo Or (ds.Tables(0).Rows(0)("EstadoE5") = "T" And Left(Request("id"), 6) <= "040405") Or (ds.Tables(0).Rows(0)("EstadoE6") = "T" And Left(Request("id"), 6) = "040406") Or (ds.Tables(0).Rows(0)("EstadoE7") = "T" And Left(Request("id"), 6) = "040407") Then
            LlenarDatosNotasAuditordeSupervisor()
            mvAuditoria.SetActiveView(vwConsulta)
            ' The grid was bound inside the call above while btnGuardar was still enabled, so
            ' RowDataBound left the annul links visible. They have to be hidden afterwards, row by
            ' row.
            For Each fila As GridViewRow In gvListaNotasdeSupervisor.Rows
                If fila.RowType = DataControlRowType.DataRow Then
                    CType(fila.FindControl("lnkAnular"), LinkButton).Visible = False
                End If

            Next
            ' Disabling the save button also works as a permission flag. RowDataBound and the
            ' ANULAR command both read btnGuardar.Enabled, and the flag persists across postbacks
            ' in ViewState.
            btnGuardar.Enabled = False

        End If

        ' Profile value 16 gets the supervisor list without the read-only restrictions above,
        ' unless the earlier branch already applied them.
        If ds1.Tables(0).Rows(0)("idPerfil") = 16 Then
            LlenarDatosNotasAuditordeSupervisor()
            mvAuditoria.SetActiveView(vwConsulta)
        End If
        ' This check runs last, so when a user matches both this and an earlier branch, the
        ' auditor view is the one left active. For example, a Consultor on a closed E5 step gets
        ' the supervisor grid bound but sees vwNotasAuditor.
        If ds1.Tables(0).Rows(0)("idPerfil") = Global.ZalsaNex.Sesion.perfilEnum.Consultor Or ds1.Tables(0).Rows(0)("idPerfil") = 17 Then
            LlenarDatosNotasAuditordeAuditor()
            mvAuditoria.SetActiveView(vwNotasAuditor)
        End If
    End Sub

    ''' <summary>
    ''' Gets the stage-one service from the service locator, loads the study, and shows the study
    ''' and company names from its first row.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio

        servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        dsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Fills txtPaso with the step description looked up by the request's id. When no row comes
    ''' back, the textbox keeps whatever text it had.
    ''' </summary>
    Private Sub CargarPaso(ByVal IdPaso As Integer)
        Dim dao As New audDaoNotasauditor
        Dim dt As DataTable
        Dim ds As DataSet
        ds = dao.CargarPaso(Request("id"))

        dt = ds.Tables(0)


        If dt.Rows.Count > 0 Then
            Me.txtPaso.Text = CStr(dt.Rows(0).Item("descripcion"))

        End If

    End Sub
    ''' <summary>
    ''' Same lookup as CargarPaso, but it fills the textbox shown in the auditor's reply view.
    ''' </summary>
    Private Sub CargarPasoAuditor(ByVal IdPaso As Integer)
        Dim dao As New audDaoNotasauditor
        Dim dt As DataTable
        Dim ds As DataSet
        ds = dao.CargarPaso(Request("id"))

        dt = ds.Tables(0)


        If dt.Rows.Count > 0 Then
            Me.txtPasoAuditor.Text = CStr(dt.Rows(0).Item("descripcion"))

        End If

    End Sub

    ''' <summary>
    ''' Loads the supervisor note identified by the argument, filtered by the requesting user, into
    ''' the read-only note box of the auditor reply view.
    ''' </summary>
    Private Sub CargarNotaparaAuditor(ByVal idNotaSupervisor As Integer)
        Dim dao As New audDaoNotasauditor
        Dim dt As DataTable
        Dim ds As DataSet
        ds = dao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), idNotaSupervisor, Request("idUsuario"))

        dt = ds.Tables(0)


        If dt.Rows.Count > 0 Then

            Me.txtNotadeSupervisor.Text = CStr(dt.Rows(0).Item("observacion"))

        End If

    End Sub


    ''' <summary>
    ''' Lists all supervisor notes for the step. The fourth argument 0 is passed where other calls
    ''' pass a specific note id.
    ''' </summary>
    Private Sub LlenarDatosNotasAuditordeSupervisor()
        Dim daoNota As New audDaoNotasauditor
        Dim ds As DataSet = daoNota.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)


        Dim drResponsables As DataRow

        ' The state codes are replaced by localized labels before binding. RowDataBound compares
        ' the label text against the same resource strings, so this translation must happen first.
        ' The code "A", which ANULAR writes, maps to the resource key "C".
        For Each drResponsables In ds.Tables(0).Rows
            If Trim(drResponsables.Item("estado")) = "P" Then
                drResponsables.Item("estado") = GetGlobalResourceObject("Idioma", "lblPorResponder")
            End If
            If Trim(drResponsables.Item("estado")) = "C" Then
                drResponsables.Item("estado") = GetGlobalResourceObject("Idioma", "lblRespondido")
            End If
            If Trim(drResponsables.Item("estado")) = "A" Then
                drResponsables.Item("estado") = GetGlobalResourceObject("Idioma", "C")
            End If
        Next drResponsables

        ' With no rows, the grid is hidden and the localized "does not exist" message is shown
        ' instead.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaNotasdeSupervisor.Visible = False
            lblNoNotasSupervisor.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoNotasSupervisor.Visible = True
        Else
            gvListaNotasdeSupervisor.DataSource = ds
            gvListaNotasdeSupervisor.DataBind()
            gvListaNotasdeSupervisor.Visible = True
            lblNoNotasAuditor.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Handles the row links of the supervisor grid. CommandArgument carries the note id.
    ''' ExceptionLogicaNegocio is caught and ignored, leaving the current view unchanged; other
    ''' exception types are not caught.
    ''' </summary>
    Protected Sub gvListaNotasdeSupervisor_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaNotasdeSupervisor.RowCommand
        Dim daoNotasauditor As New audDaoNotasauditor
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)

        Try
            Dim ds As DataSet
            Select Case e.CommandName
                Case "EDITAR"
                    ' Loads the chosen note with user id 0. Its text and assigned auditor fill the
                    ' edit form.
                    ds = daoNotasauditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idempresa"), Request("id"), e.CommandArgument, 0)


                    txtObservacion.Text = ds.Tables(0).Rows(0)("observacion")
                    drpauditor.SelectedValue = ds.Tables(0).Rows(0)("idModificador")

                    ' Storing the note id here makes btnGuardar_Click update this note instead of
                    ' inserting a new one.
                    lblidModificar.Text = e.CommandArgument
                    btnGuardar.Visible = True

                    CargarPaso(Request("id"))

                    mvAuditoria.SetActiveView(vwEdicion)

                    lblComentariosDejados.Visible = False
                    txtComentariosDejados.Visible = False
                    btnGuardar.Visible = True
                Case "ANULAR"
                    ' This server-side check repeats the link hiding, so a read-only user cannot
                    ' annul by posting the command directly.
                    If Not btnGuardar.Enabled Then
                        Response.Redirect("~/Public/SinPermisos.aspx")
                    End If
                    daoNotasauditor.AnularNotaDeSupervisor(e.CommandArgument, "A")
                    ' Redirecting to the same page with the original parameters reloads it as a
                    ' fresh GET, so Page_Load rebuilds the lists with the new state.
                    Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

                ' Same form as EDITAR, plus the reply comment, with the save button hidden so the
                ' answered note is view-only.
                Case "VERRESPUESTA"
                    Dim dsConsultar As DataSet

                    dsConsultar = daoNotasauditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idempresa"), Request("id"), e.CommandArgument, 0)


                    txtObservacion.Text = dsConsultar.Tables(0).Rows(0)("observacion")
                    drpauditor.SelectedValue = dsConsultar.Tables(0).Rows(0)("idModificador")
                    txtComentariosDejados.Text = dsConsultar.Tables(0).Rows(0)("comentario")

                    lblidModificar.Text = e.CommandArgument
                    btnGuardar.Visible = True

                    CargarPaso(Request("id"))

                    mvAuditoria.SetActiveView(vwEdicion)

                    lblComentariosDejados.Visible = True
                    txtComentariosDejados.Visible = True
                    btnGuardar.Visible = False

            End Select


        Catch ex As ExceptionLogicaNegocio
        End Try
    End Sub

    ''' <summary>
    ''' The grid is not kept bound across postbacks, so changing the page requires requerying and
    ''' rebinding the data.
    ''' </summary>
    Protected Sub gvListaNotasdeSupervisor_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaNotasdeSupervisor.PageIndexChanging
        gvListaNotasdeSupervisor.PageIndex = e.NewPageIndex
        LlenarDatosNotasAuditordeSupervisor()
    End Sub

    ''' <summary>
    ''' Opens the edit view for a new note. btnGuardar_Click inserts when lblidModificar is empty,
    ''' and this handler does not change it.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregar.Click
        lblExito.Visible = False
        lblIdNotaSupervisor.Text = ""
        CargarPaso(Request("id"))
        mvAuditoria.SetActiveView(vwEdicion)
        lblNoNotasAuditor.Visible = False
        lblComentariosDejados.Visible = False
        txtComentariosDejados.Visible = False
        btnGuardar.Visible = True
        lblNoNotasSupervisor.Visible = False
    End Sub


    ''' <summary>
    ''' Lists the auditor notes for the step, filtered by the requesting user, with the same
    ''' state-code translation as the supervisor list.
    ''' </summary>
    Private Sub LlenarDatosNotasAuditordeAuditor()
        Dim daoNota As New audDaoNotasauditor
        Dim ds As DataSet = daoNota.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, Request("idUsuario"))


        Dim drResponsables As DataRow

        For Each drResponsables In ds.Tables(0).Rows
            If Trim(drResponsables.Item("estado")) = "P" Then
                drResponsables.Item("estado") = GetGlobalResourceObject("Idioma", "lblPorResponder")
            End If
            If Trim(drResponsables.Item("estado")) = "C" Then
                drResponsables.Item("estado") = GetGlobalResourceObject("Idioma", "lblRespondido")
            End If
            If Trim(drResponsables.Item("estado")) = "A" Then
                drResponsables.Item("estado") = GetGlobalResourceObject("Idioma", "C")
            End If

        Next drResponsables

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaNotasdeAuditor.Visible = False
            lblNoNotasAuditor.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoNotasAuditor.Visible = True
        Else
            gvListaNotasdeAuditor.DataSource = ds
            gvListaNotasdeAuditor.DataBind()
            gvListaNotasdeAuditor.Visible = True
            lblNoNotasAuditor.Visible = False
        End If
    End Sub

    Protected Sub gvListaNotasdeAuditor_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaNotasdeAuditor.RowCommand
        Dim daoNotasauditor As New audDaoNotasauditor


        Try
            Dim ds As DataSet
            Select Case e.CommandName

                ' ATENDER shows the step, the supervisor's note and an empty reply box. It stores
                ' idNotaAuditor, which btnAdicionaComentario_Click later uses as the note being
                ' answered.
                Case "ATENDER"
                    ds = daoNotasauditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), e.CommandArgument, Request("idUsuario"))

                    CargarPasoAuditor(Request("id"))
                    CargarNotaparaAuditor(e.CommandArgument)
                    txtObservacion.Text = ""

                    lblIdNotaSupervisor.Text = ds.Tables(0).Rows(0)("idNotaAuditor")
                    mvAuditoria.SetActiveView(vwEdicionNotasAuditor)
            End Select

        Catch ex As ExceptionLogicaNegocio
        End Try

    End Sub

    Protected Sub gvListaNotasdeAuditor_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaNotasdeAuditor.PageIndexChanging
        gvListaNotasdeAuditor.PageIndex = e.NewPageIndex
        LlenarDatosNotasAuditordeAuditor()
    End Sub
    ''' <summary>
    ''' Saves the supervisor's note. A new note is inserted with state "P", today's date, the
    ''' session user as author and the dropdown's auditor; otherwise the note held in lblidModificar
    ''' is updated and the marker is cleared.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim daoNotasauditor As New audDaoNotasauditor
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)

        If lblidModificar.Text = "" Then
            daoNotasauditor.InsertarNotasSupervisor(Request("id"), txtObservacion.Text, "P", Date.Today, sesion.IdUsuario, Request("idEstudio"), Request("idEmpresa"), drpauditor.SelectedValue)
        Else
            daoNotasauditor.ActualizarNotaDeSupervisor(lblidModificar.Text, txtObservacion.Text, drpauditor.SelectedValue)
            lblidModificar.Text = ""
        End If
        daoNotasauditor.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        ' The redirect ends the response, so the list is rebuilt by Page_Load on the new GET.
        ' Statements after it do not run.
        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

        mvAuditoria.SetActiveView(vwConsulta)
    End Sub

    ''' <summary>
    ''' Stores the auditor's reply against the note id saved by ATENDER, authored by the user id
    ''' that Page_Load put into lblIdUsuario, then reloads the page through a redirect.
    ''' </summary>
    Protected Sub btnAdicionaComentario_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionaComentario.Click
        Dim daoNotasauditor As New audDaoNotasauditor
        daoNotasauditor.InsertarComentariosAuditor(lblIdNotaSupervisor.Text, lblIdUsuario.Text, txtComentario.Text, Date.Today)
        daoNotasauditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), lblIdNotaSupervisor.Text, Request("idUsuario"))

        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

        mvAuditoria.SetActiveView(vwNotasAuditor)
    End Sub

    ''' <summary>
    ''' Chooses the row links from the translated state text. Rows in state "A" lose all links,
    ''' answered rows keep only "view", and pending rows keep "edit". A pending row keeps "annul"
    ''' only while btnGuardar is enabled.
    ''' </summary>
    Protected Sub gvListaNotasdeSupervisor_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaNotasdeSupervisor.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblEstado As Label = CType(e.Row.FindControl("lblEstado"), Label)
            If lblEstado.Text = GetGlobalResourceObject("Idioma", "C") Then
                CType(e.Row.FindControl("lnkAnular"), LinkButton).Visible = False
                CType(e.Row.FindControl("lnkEditar"), LinkButton).Visible = False
                CType(e.Row.FindControl("lnkVerEstado"), LinkButton).Visible = False
            ElseIf lblEstado.Text = GetGlobalResourceObject("Idioma", "lblRespondido") Then
                CType(e.Row.FindControl("lnkAnular"), LinkButton).Visible = False
                CType(e.Row.FindControl("lnkEditar"), LinkButton).Visible = False
                CType(e.Row.FindControl("lnkVerEstado"), LinkButton).Visible = True

            ElseIf lblEstado.Text = GetGlobalResourceObject("Idioma", "lblPorResponder") Then
                CType(e.Row.FindControl("lnkAnular"), LinkButton).Visible = btnGuardar.Enabled
                CType(e.Row.FindControl("lnkEditar"), LinkButton).Visible = True
                CType(e.Row.FindControl("lnkVerEstado"), LinkButton).Visible = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' The auditor can attend a note only while it is neither in state "A" nor answered; every
    ''' other state keeps the link.
    ''' </summary>
    Protected Sub gvListaNotasdeAuditor_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaNotasdeAuditor.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblEstado As Label = CType(e.Row.FindControl("lblEstado"), Label)
            If lblEstado.Text = GetGlobalResourceObject("Idioma", "C") Or lblEstado.Text = GetGlobalResourceObject("Idioma", "lblRespondido") Then

                CType(e.Row.FindControl("lnkAtender"), LinkButton).Visible = False
            Else

                CType(e.Row.FindControl("lnkAtender"), LinkButton).Visible = True
            End If

        End If
    End Sub


End Class
