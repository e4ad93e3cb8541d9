Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.ReportViewer

Partial Public Class TipoImpacto
    Inherits BasePage

    ''' <summary>
    ''' On the first request only, copies the company id from the query string into a label so later
    ''' handlers can read it from there, fills the grid, shows the company name and builds the
    ''' master page menu and breadcrumb. Permissions are applied whether or not the id was supplied.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("idEmpresa")

                LlenarDatosTipoImpacto()
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))

                Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                ' The query string carries both the company id and the caller's user id, so the
                ' menu links keep both values.
                Dim querystring As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                master.CargarMenu("0403", 8, querystring, 0, CInt(Request("idEmpresa")))
                master.RutaPagina("0403020211", querystring)
            End If
            Permisos()
        End If
    End Sub

    ''' <summary>
    ''' Hides the grid's third column and disables the add button when no company id is known. It
    ''' does the same when the user's profile for this company is one of the listed profiles, while
    ''' other profiles keep both controls. It is called again after paging.
    ''' </summary>
    Private Sub Permisos()
        If lblIdEmpresa.Text.Trim = "" Then
            Me.gvListaTipoImpacto.Columns(2).Visible = False
            btnAgregarImpacto.Enabled = False
            Exit Sub
        End If
        Dim dv As New DaoUsuario
        Dim ds_Perfil As DataSet
        ' Looks up the profile for the logged-in user held in session, for this company. Only the
        ' first row of the first table is read, so the lookup is expected to return at least one
        ' row.
        ds_Perfil = dv.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        Dim idPerfil As Object = ds_Perfil.Tables(0).Rows(0).Item("idPerfil")
        If idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            Me.gvListaTipoImpacto.Columns(2).Visible = False
            btnAgregarImpacto.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads every impact type. If the result is empty, the grid is hidden and a localized
    ''' not-found message is shown instead; otherwise the grid is bound and the message is hidden.
    ''' It runs at load, after a delete and when returning from the edit view.
    ''' </summary>
    Private Sub LlenarDatosTipoImpacto()
        Dim dvTipoImpacto As New DaoTipoImpacto
        Dim ds As DataSet
        ds = dvTipoImpacto.ListarTipoImpacto()

        If ds.Tables(0).Rows.Count <= 0 Then
            Me.gvListaTipoImpacto.Visible = False
            Me.lblImpacto.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            Me.lblImpacto.Visible = True
        Else
            Me.gvListaTipoImpacto.DataSource = ds.Tables(0)
            Me.gvListaTipoImpacto.DataBind()
            Me.gvListaTipoImpacto.Visible = True
            Me.lblImpacto.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resolves the company configuration service through the service locator and shows the name
    ''' from the first company row.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' CommandArgument holds the impact type id, not the row position. EDITAR loads that record
    ''' into the edit view with the save button showing, and ELIMINAR deletes it and rebinds.
    ''' Business-logic exceptions are shown in the list label.
    ''' </summary>
    Protected Sub gvListaTipoImpacto_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaTipoImpacto.RowCommand
        Dim index As Integer = CInt(e.CommandArgument)
        Dim dvTipoImpacto As New DaoTipoImpacto
        Dim ds As DataSet
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    ds = dvTipoImpacto.ConsultarTipoImpactoPorId(index)
                    txtId.Text = CStr(ds.Tables(0).Rows(0).Item("idTipoImpacto"))
                    txtDescripcion.Text = CStr(ds.Tables(0).Rows(0).Item("descripcion"))
                    txtDetalle.Text = CStr(ds.Tables(0).Rows(0).Item("detalleDescripcion"))
                    btnAdicionarOtroImpacto.Visible = False
                    btnAgregarTipoImpacto.Visible = True
                    mvTipoImpacto.SetActiveView(Me.vwEdicion)

                Case "ELIMINAR"
                    ' The record with id 1 is never deleted; the command simply returns.
                    If index = "1" Then
                        Exit Sub
                    End If

                    dvTipoImpacto.EliminarTipoImpacto(CInt(e.CommandArgument))
                    LlenarDatosTipoImpacto()
            End Select
        Catch exLn As ExceptionLogicaNegocio
            Me.lblImpacto.Text = exLn.Message
            Me.lblImpacto.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the full list and binds it at the new page index, so the grid pages over the whole
    ''' result.
    ''' </summary>
    Protected Sub gvListaTiposProceso_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaTipoImpacto.PageIndexChanging
        Dim dvTipoImpacto As New DaoTipoImpacto
        Dim ds As DataSet
        ds = dvTipoImpacto.ListarTipoImpacto()

        gvListaTipoImpacto.PageIndex = e.NewPageIndex
        Me.gvListaTipoImpacto.DataSource = ds.Tables(0)
        Me.gvListaTipoImpacto.DataBind()
        Permisos()
    End Sub

    ''' <summary>
    ''' Clears the form so the save handler, finding an empty id, inserts a new record.
    ''' </summary>
    Protected Sub btnAgregarImpacto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarImpacto.Click
        txtId.Text = ""
        txtDescripcion.Text = ""
        txtDetalle.Text = ""
        btnAdicionarOtroImpacto.Visible = False
        btnAgregarTipoImpacto.Visible = True
        mvTipoImpacto.SetActiveView(Me.vwEdicion)
    End Sub

    ''' <summary>
    ''' An empty id means insert, and the id returned by the insert is written back into the field.
    ''' A second click therefore updates that record instead of inserting again. On success the save
    ''' button is swapped for "add another"; on a business exception the message is shown and the
    ''' save button stays.
    ''' </summary>
    Protected Sub btnAgregarTipoImpacto_Click(sender As Object, e As System.EventArgs) Handles btnAgregarTipoImpacto.Click
        Dim dvTipoImpacto As New DaoTipoImpacto
        Try
            If txtId.Text.Trim = "" Then
                txtId.Text = dvTipoImpacto.GuardarTipoImpacto(txtDescripcion.Text.Trim(), txtDetalle.Text.Trim())
            Else
                dvTipoImpacto.ActualizarTipoImpacto(txtId.Text.Trim(), txtDescripcion.Text.Trim(), txtDetalle.Text.Trim())
            End If

            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            btnAgregarTipoImpacto.Visible = False
            btnAdicionarOtroImpacto.Visible = True

        Catch exLn As ExceptionLogicaNegocio
            lblExito.Text = exLn.Message
            lblExito.Visible = True
            btnAgregarTipoImpacto.Visible = True
            btnAdicionarOtroImpacto.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form for another new entry without leaving the edit view.
    ''' </summary>
    Private Sub btnAdicionarOtroImpacto_Click(sender As Object, e As System.EventArgs) Handles btnAdicionarOtroImpacto.Click
        txtId.Text = ""
        txtDescripcion.Text = ""
        txtDetalle.Text = ""
        btnAdicionarOtroImpacto.Visible = False
        btnAgregarTipoImpacto.Visible = True
    End Sub

    ''' <summary>
    ''' Rebinds the list so saved changes appear before switching back to the list view.
    ''' </summary>
    Private Sub btnRegresar_Click(sender As Object, e As System.EventArgs) Handles btnRegresar.Click
        LlenarDatosTipoImpacto()
        mvTipoImpacto.SetActiveView(Me.vwConsulta)
    End Sub

End Class
