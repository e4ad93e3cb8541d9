Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data
Partial Public Class ListarTipoAuditoria
    Inherits BasePage

    ''' <summary>
    ''' Runs on every request: both result labels are hidden first, so a success or delete message
    ''' shows only on the postback that sets it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        lblExito.Visible = False
        lblElimina.Visible = False

        If Not IsPostBack Then
            ' The company id from the query string is kept in a label so that postbacks,
            ' permission checks and the report link can read it after the request values are gone;
            ' a missing or non-numeric value makes the Integer conversion below throw.
            lblIdEmpresa.Text = Request("IdEmpresa")
            CargarNombreEmpresa(CType(lblIdEmpresa.Text, Integer))

            LlenarDatosTipoAuditoria(CType(Request("IdTipoAuditoria"), Integer))
            Dim objMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)

            ' One query string is shared by the menu and the breadcrumb, so both carry the same
            ' company, user and fiscal period.
            Dim strURL As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&ModuloPlaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal")

            objMaster.CargarMenu("040303", 8, strURL, CType(Request("PeriodoFiscal"), Integer), CType(lblIdEmpresa.Text, Integer))
            objMaster.RutaPagina("0403030201", strURL)
            ' Called here as well as inside LlenarDatosTipoAuditoria because that method runs
            ' Permisos only when rows exist; this call still sets the buttons when the list is
            ' empty.
            Permisos()
        End If

    End Sub

    Private Sub Permisos()
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The profile query passes the session user and the page's company; Rows(0) assumes at
        ' least one profile row comes back.
        Dim dsPermisosUsuario As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        'Si perfil 16 (CALENDARIOS) 
        btnAgregar.Enabled = (dsPermisosUsuario.Tables(0).Rows(0)("idPerfil") = 16)
        ' All management actions follow one flag, enabled only for profile 16, and RowCommand
        ' later reads btnAgregar.Enabled as the permission test.
        btnOtro.Enabled = btnAgregar.Enabled
        btnReporte.Enabled = btnAgregar.Enabled
        ' Only rows currently bound are touched, so this must run again after every DataBind, as
        ' the paging and list-loading methods do.
        For Each fila As GridViewRow In gvListatiposAuditoria.Rows
            DirectCast(fila.FindControl("lnkEliminar"), LinkButton).Visible = btnAgregar.Enabled
            DirectCast(fila.FindControl("lnkEditar"), LinkButton).Visible = btnAgregar.Enabled
        Next
    End Sub

    Private Sub LlenarDatosTipoAuditoria(ByVal idTipoAuditoria As Integer)
        Dim objBoConfiguracionAuditoria As IaudConfiguracionAuditoria
        objBoConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)

        Dim dstiposAuditoria As DsTiposAuditoria
        ' The query uses id 0 whatever idTipoAuditoria holds; the paging handler uses the same
        ' id-0 call to fill the grid.
        dstiposAuditoria = objBoConfiguracionAuditoria.ConsultarTipoauditoriaPorId(0)

        ' With no rows the grid is hidden and a localized "not found" message is shown in its
        ' place.
        If (dstiposAuditoria.Tables(0).Rows.Count <= 0) Then
            gvListatiposAuditoria.Visible = False
            lblNoTipoAuditoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoTipoAuditoria.Visible = True
        Else
            gvListatiposAuditoria.DataSource = dstiposAuditoria
            gvListatiposAuditoria.DataBind()
            Permisos()
            gvListatiposAuditoria.Visible = True
            lblNoTipoAuditoria.Visible = False
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Int32)
        Dim boConfiguracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = boConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Reads the first company row only; an unknown id with no rows would fail on index 0.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub gvListatiposAuditoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListatiposAuditoria.RowCommand
        ' On postback the Enabled state comes back from view state as set by Permisos, so users
        ' without profile 16 cannot edit or delete even by posting a command.
        If Not btnAgregar.Enabled Then
            Exit Sub
        End If
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    Dim objBoConfiguracionAuditoria As IaudConfiguracionAuditoria

                    objBoConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)

                    Dim dstiposAuditoria As DsTiposAuditoria

                    dstiposAuditoria = objBoConfiguracionAuditoria.ConsultarTipoauditoriaPorId(CInt(e.CommandArgument))
                    ' Keeping the id in a label makes btnAgregar_Click send this id, so saving
                    ' updates this record instead of inserting one.
                    lblIdTipoAuditoria.Text = e.CommandArgument
                    txtNombreTipo.Text = dstiposAuditoria.Tables(0).Rows(0)("nombreAuditoria")
                    txtDescripcionTipoAuditoria.Text = dstiposAuditoria.Tables(0).Rows(0)("descripcionAuditoria")
                    mvTipoAuditoria.SetActiveView(vwEdicion)
                Case "ELIMINAR"
                    Dim objBoConfiguracionAuditoria As IaudConfiguracionAuditoria
                    objBoConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)

                    Dim DsTipoAuditoriaSeguimiento As DsTiposAuditoria

                    DsTipoAuditoriaSeguimiento = objBoConfiguracionAuditoria.ConsultarTipoauditoriaPorId(CInt(e.CommandArgument))

                    ' Deletion runs only when the stored seguimiento flag is True; otherwise only
                    ' the lblElimina message is shown and nothing is removed.
                    If DsTipoAuditoriaSeguimiento.TipoAuditoria(0).seguimiento Then
                        objBoConfiguracionAuditoria.EliminarTipoAuditoria(CInt(e.CommandArgument))
                        ' Rebinds with the id-0 list so the deleted row disappears and Permisos
                        ' reapplies link visibility.
                        LlenarDatosTipoAuditoria(0)
                    Else
                        lblElimina.Visible = True
                    End If


            End Select
        Catch ex As ExceptionLogicaNegocio
            ' Business-layer errors from edit or delete are shown in the list's message label
            ' instead of propagating.
            lblNoTipoAuditoria.Text = ex.Message
            lblNoTipoAuditoria.Visible = True
        End Try
    End Sub

    Protected Sub btnAgregarTipoAuditoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarTipoAuditoria.Click, btnOtro.Click
        txtNombreTipo.Text = ""
        txtDescripcionTipoAuditoria.Text = ""
        ' Clearing the id makes the next save send idTipoAuditoria 0, which is how a new record is
        ' requested.
        lblIdTipoAuditoria.Text = ""

        mvTipoAuditoria.SetActiveView(vwEdicion)

    End Sub

    Protected Sub gvListatiposAuditoria_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListatiposAuditoria.PageIndexChanging
        Dim objBoConfiguracionAuditoria As IaudConfiguracionAuditoria

        objBoConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)

        Dim dstiposAuditoria As DsTiposAuditoria

        ' The grid keeps no data source between postbacks, so the list is queried again before
        ' changing page.
        dstiposAuditoria = objBoConfiguracionAuditoria.ConsultarTipoauditoriaPorId(0)

        ' PageIndex must be set before DataBind for the new page to be rendered.
        gvListatiposAuditoria.PageIndex = e.NewPageIndex
        gvListatiposAuditoria.DataSource = dstiposAuditoria
        gvListatiposAuditoria.DataBind()
        Permisos()
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' The report receives only the company id held in the label.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/TipoAuditoria.aspx?IdEmpresa=" & lblIdEmpresa.Text)
    End Sub


    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Dim objDsTipoAutoria As New DsTiposAuditoria
        ' Builds a one-row dataset: the new row is added first so TipoAuditoria(0) can be filled
        ' in below.
        objDsTipoAutoria.TipoAuditoria.AddTipoAuditoriaRow(objDsTipoAutoria.TipoAuditoria.NewTipoAuditoriaRow)
        If (lblIdTipoAuditoria.Text <> "") Then
            ' A non-empty label means editing an existing record, for example id 7 set by the
            ' EDITAR command; empty means 0, a new record.
            objDsTipoAutoria.TipoAuditoria(0).idTipoAuditoria = lblIdTipoAuditoria.Text
        Else
            objDsTipoAutoria.TipoAuditoria(0).idTipoAuditoria = 0
        End If
        ' Every saved record gets seguimiento True, which is the flag the ELIMINAR branch requires
        ' before deleting.
        objDsTipoAutoria.TipoAuditoria(0).seguimiento = True
        objDsTipoAutoria.TipoAuditoria(0).NombreAuditoria = txtNombreTipo.Text
        objDsTipoAutoria.TipoAuditoria(0).descripcionAuditoria = txtDescripcionTipoAuditoria.Text

        Dim objBoConfiguracionAuditoria As IaudConfiguracionAuditoria
        objBoConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)
        Try
            objBoConfiguracionAuditoria.GuardarTipoAuditorias(objDsTipoAutoria)
            ' The id is read back from the row after saving, so if GuardarTipoAuditorias writes
            ' the new id into it, another save from this view updates that record rather than
            ' adding a duplicate.
            lblIdTipoAuditoria.Text = objDsTipoAutoria.TipoAuditoria(0).idTipoAuditoria
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ' Business errors reuse the success label, so the user sees the message in the same
            ' place.
            lblExito.Text = ex.Message
            lblExito.Visible = True
        End Try
    End Sub

    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Rebinding before returning to the list shows any records saved in the edit view.
        LlenarDatosTipoAuditoria(0)
        mvTipoAuditoria.SetActiveView(vwConsulta)
    End Sub


End Class
