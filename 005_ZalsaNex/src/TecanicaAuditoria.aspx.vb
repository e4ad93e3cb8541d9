Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.UI.WebControls

''' <summary>
''' Code-behind for a web page that lists, creates, edits and deletes the audit techniques of one
''' company, whose id arrives in the query string and is kept in lblIdEmpresa for every later
''' postback. Page_Load fills the grid before calling Permisos, because the permission rules hide
''' delete links on rows that must already exist. The grid's RowCommand and the add button both
''' switch the MultiView to the edit view, and btnGuardar inserts or updates depending on whether
''' txtId is blank. Every grid refresh queries DaoTecnicaAuditoria again with an empty id and the
''' three localized type labels.
''' </summary>
Public Class TecanicaAuditoria
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs only on the first request; on postbacks the labels, grid and menu keep their state
        ' through ViewState, and handlers read the company id back from lblIdEmpresa.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
                LlenarTecnica()
                CargarNombreEmpresa(Me.lblIdEmpresa.Text)
            End If

            Dim menu As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String
            ' Any Modulo value, not only the two stages tested below, hides the report button.
            If Not IsNothing(Request("Modulo")) Then
                btnReporte.Visible = False

            End If
            ' Stage 7 and stage 6 build the same route, including the study id, and differ only in
            ' the menu page code; with no recognised Modulo the company menu under "0403" is used
            ' instead.
            If Request("Modulo") = "Etapa7" Then
                ruta = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
                menu.CargarMenu("0404", 6, ruta, Request("idEstudio"), lblIdEmpresa.Text)
                menu.RutaPagina("0404070103", ruta)

            ElseIf Request("Modulo") = "Etapa6" Then
                Dim ruta1 = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
                menu.CargarMenu("0404", 6, ruta1, Request("idEstudio"), lblIdEmpresa.Text)
                menu.RutaPagina("0404060103", ruta1)
                Dim fila As GridViewRow
                ' The rows exist here because LlenarTecnica has already bound the grid earlier in
                ' this load.
                For Each fila In gvTecnica.Rows

                    CType(fila.FindControl("lnkEliminar"), LinkButton).Visible = False
                Next

            Else

                ruta = "?idEmpresa=" + Me.lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
                menu.CargarMenu("0403", 8, ruta, 0, Request("idEmpresa"))
                menu.RutaPagina("0403020213", ruta)
            End If
            ' Called last so that it works on the bound rows and can override the button states
            ' set above.
            Permisos()

        End If
    End Sub
    ''' <summary>
    ''' Reads the profile from the first row returned for the session user and this company. Leader,
    ''' company manager and profiles 6 and 17 get a read-only page. Consultor may edit only when a
    ''' Modulo is present, and never sees delete links. Any other profile leaves the controls as
    ''' they are.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim dsPerfil As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Me.lblIdEmpresa.Text, 0)
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 6 Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then

            btnAdiciona.Enabled = False
            btnGuardar.Enabled = False
            btnOtro.Enabled = False
            For Each fila As GridViewRow In gvTecnica.Rows

                CType(fila.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        ElseIf dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            If String.IsNullOrEmpty(Request("Modulo")) Then
                btnAdiciona.Enabled = False
                btnGuardar.Enabled = False
                btnOtro.Enabled = False

            Else
                btnAdiciona.Enabled = True
                btnGuardar.Enabled = True
                btnOtro.Enabled = True
            End If

            For Each fila As GridViewRow In gvTecnica.Rows

                CType(fila.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next

        End If

    End Sub
    ''' <summary>
    ''' The empty id asks for every technique of the company; the three localized labels are passed
    ''' along as the type names. With no rows the grid is hidden and the "does not exist" message is
    ''' shown in its place.
    ''' </summary>
    Private Sub LlenarTecnica()

        Dim daoTecnica As New DaoTecnicaAuditoria()
        Dim dsTipoTecnica As DataSet

        Dim tipo() As String = {GetLocalResourceObject("Cumplimiento"), GetLocalResourceObject("Sustantiva"), GetLocalResourceObject("Doble")}
        dsTipoTecnica = daoTecnica.ListarTecnicaAuditoria(lblIdEmpresa.Text, "", tipo)

        If dsTipoTecnica.Tables(0).Rows.Count <= 0 Then
            gvTecnica.Visible = False
            lblIdTecnica.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblIdTecnica.Visible = True
        Else
            gvTecnica.DataSource = dsTipoTecnica.Tables(0)
            gvTecnica.DataBind()
            gvTecnica.Visible = True
            lblIdTecnica.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The label text is converted to Integer on the call, and the name is taken from the first row
    ''' of the returned company table.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim serviceEmpresa As IConfiguracionEmpresa
        serviceEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = serviceEmpresa.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' CommandArgument carries the technique id for both commands. Only ExceptionLogicaNegocio is
    ''' caught and shown in the label; other exceptions propagate.
    ''' </summary>
    Protected Sub gvListaTipoImpacto_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvTecnica.RowCommand
        Dim daoTecnica As New DaoTecnicaAuditoria()
        Dim dsTecnica As DataSet
        Dim tipo() As String
        Try
            Select Case e.CommandName

                Case "EDITAR"
                    ' Reuses the list query with a specific id, so the first row is the technique
                    ' being edited.
                    tipo = {GetLocalResourceObject("Cumplimiento"), GetLocalResourceObject("Sustantiva"), GetLocalResourceObject("Doble")}
                    dsTecnica = daoTecnica.ListarTecnicaAuditoria(lblIdEmpresa.Text, e.CommandArgument, tipo)
                    txtId.Text = dsTecnica.Tables(0).Rows(0)("id")
                    txtDescripcion.Text = dsTecnica.Tables(0).Rows(0)("nombre")
                    txtDetalle.Text = dsTecnica.Tables(0).Rows(0)("descripcion")
                    rblTipo.SelectedValue = dsTecnica.Tables(0).Rows(0)("tipo")
                    btnOtro.Visible = False
                    btnGuardar.Visible = True
                    ' The type cannot be changed while editing an existing technique;
                    ' btnAdiciona_Click enables it again for new ones.
                    rblTipo.Enabled = False
                    Me.mvTecnicaAuditoria.SetActiveView(Me.vwEdicion)

                Case "ELIMINAR"

                    'ver que tecnica no esta seleccionada en estudios

                    Dim dsTecnicaEstudio As DataSet = daoTecnica.ConsultarExistenciadeTecnicaSeleccionadaEnAlgunEstudio(e.CommandArgument, Request("idEmpresa"))

                    ' A technique used by any study is not deleted. The label instead lists the
                    ' study ids, e.g. studies 3 and 5 give "... 3,  5, " followed by the "cannot
                    ' delete" message.
                    If dsTecnicaEstudio.Tables(0).Rows.Count > 0 Then
                        lblTecnicaSeleccionadaEstudio.Text = String.Format(GetGlobalResourceObject("idioma", "LaTecnica"))
                        lblTecnicaSeleccionadaEstudio.Text += " " + String.Format(e.CommandArgument)
                        lblTecnicaSeleccionadaEstudio.Text += " " + String.Format(GetGlobalResourceObject("idioma", "TecnicaSeleccionadaExiste"))
                        Dim elementos = 0
                        For Each estudio As DataRow In dsTecnicaEstudio.Tables(0).Rows
                            lblTecnicaSeleccionadaEstudio.Text += " " + String.Format(estudio("idEstudio")) + ", "
                            elementos += 1
                        Next
                        lblTecnicaSeleccionadaEstudio.Text += String.Format(GetGlobalResourceObject("idioma", "TecnicaNoElimina"))
                        lblTecnicaSeleccionadaEstudio.Visible = True
                    Else
                        lblTecnicaSeleccionadaEstudio.Visible = False
                        daoTecnica.EliminarTecnicaAuditoria(e.CommandArgument)

                    End If
                    ' Rebinds in both branches, so the grid reflects a deletion or simply
                    ' refreshes after the warning.
                    LlenarTecnica()
            End Select


        Catch ex As ExceptionLogicaNegocio
            lblTecnicaSeleccionadaEstudio.Text = ex.Message
            lblTecnicaSeleccionadaEstudio.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' The grid keeps no data source between requests, so the list is queried again before the new
    ''' page is bound. Permisos runs afterwards because rebinding recreates the rows and their
    ''' delete links.
    ''' </summary>
    Protected Sub gvTecnica_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvTecnica.PageIndexChanging

        Dim daoTecnica As New DaoTecnicaAuditoria()
        Dim dsTipoTecnica As DataSet
        Dim tipo() As String
        tipo = {GetLocalResourceObject("Cumplimiento"), GetLocalResourceObject("Sustantiva"), GetLocalResourceObject("Doble")}
        dsTipoTecnica = daoTecnica.ListarTecnicaAuditoria(lblIdEmpresa.Text, "", tipo)

        gvTecnica.PageIndex = e.NewPageIndex
        gvTecnica.DataSource = dsTipoTecnica.Tables(0)
        gvTecnica.DataBind()
        Permisos()

    End Sub
    ''' <summary>
    ''' Shared by the add button and the "another" button shown after a save. Clearing txtId makes
    ''' the next save an insert.
    ''' </summary>
    Protected Sub btnAdiciona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdiciona.Click, btnOtro.Click
        Me.txtId.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtDetalle.Text = ""
        Me.rblTipo.SelectedIndex = -1
        Me.rblTipo.Enabled = True

        btnOtro.Visible = False
        btnGuardar.Visible = True
        lblExito.Visible = False
        Me.mvTecnicaAuditoria.SetActiveView(Me.vwEdicion)
    End Sub
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim daoTecnica As New DaoTecnicaAuditoria()

        Try
            ' A blank id means a new technique. The id returned by the insert is written into
            ' txtId, so pressing save again updates that record instead of inserting a duplicate.
            If Me.txtId.Text.Trim = "" Then

                Me.txtId.Text = daoTecnica.GuardarTecnicaAuditoria(Me.txtDescripcion.Text.Trim, Me.txtDetalle.Text.Trim, Me.rblTipo.SelectedValue, Me.lblIdEmpresa.Text, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
            Else

                daoTecnica.ActualizarTecnicaAuditoria(Me.txtId.Text.Trim, Me.txtDescripcion.Text.Trim, Me.txtDetalle.Text.Trim, Me.rblTipo.SelectedValue, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
            End If
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = True
            ' After success only "another" is offered; on a business error save stays available so
            ' the user can correct and retry.
            btnGuardar.Visible = False
            btnOtro.Visible = True
        Catch appEx As ExceptionLogicaNegocio
            btnGuardar.Visible = True
            btnOtro.Visible = False
            Me.lblExito.Text = appEx.Message
            Me.lblExito.Visible = True

        End Try
    End Sub
    ''' <summary>
    ''' Replaces the stored one-letter type code in the third column with its localized name; any
    ''' other code leaves the bound value unchanged.
    ''' </summary>
    Private Sub gvTecnica_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvTecnica.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Select Case e.Row.DataItem("tipo")
                Case "C"
                    e.Row.Cells(2).Text = GetLocalResourceObject("Cumplimiento")
                Case "S"
                    e.Row.Cells(2).Text = GetLocalResourceObject("Sustantiva")
                Case "D"
                    e.Row.Cells(2).Text = GetLocalResourceObject("Doble")
            End Select
        End If
    End Sub
    Private Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Passes the company, study, user and id values on to the report page, taking them from
        ' the current query string and the company label.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteTecnicaAuditoria.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
    End Sub
End Class
