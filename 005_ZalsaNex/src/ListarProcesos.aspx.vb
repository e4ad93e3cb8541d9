Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Logica.Comunes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.DTOEncabezaAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.UI

''' <summary>
''' Lists a company's processes in the grid gvListaProcesos and, in the second view of mvProceso,
''' edits one or adds a new one. The company id is kept in the label lblIdEmpresa across postbacks,
''' and every later handler parses it back from there instead of reading the query string again.
''' </summary>
Public Class ListarProcesos
    Inherits BasePage
    ''' <summary>
    ''' All setup runs only on the first request. Postbacks rely on view state for the labels,
    ''' dropdown items and grid settings. IdEmpresa must be copied into lblIdEmpresa first, because
    ''' the dropdown loaders, menu calls and Permisos all parse that label.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                LlenarDatosProcesos(CInt(lblIdEmpresa.Text))
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            End If

            CargarMacroprocesos(CInt(lblIdEmpresa.Text))
            CargarTipoProcesos(CInt(lblIdEmpresa.Text))

            ' When "mod" is absent, the master menu is loaded with "0403" and study id 0.
            ' Otherwise it uses "00" and the idEstudio taken from the request. Both paths pass the
            ' same return route built from the company and user ids.
            If String.IsNullOrEmpty(Request("mod")) Then
                Dim Master As EncabezadoAudap = Me.Master
                Dim ruta As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                Master.CargarMenu("0403", 8, ruta, 0, CInt(lblIdEmpresa.Text))
                Master.RutaPagina("0403020103", ruta)
            Else
                Dim Master As EncabezadoAudap = Me.Master
                Dim ruta As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                Master.CargarMenu("00", 0, ruta, CInt(Request("idEstudio")), CInt(lblIdEmpresa.Text))
                Master.RutaPagina("0404", ruta)
            End If


            ' A moduloplaneacion of 1 loads the internal annual-planning menu and 2 loads the
            ' external one, each for the PeriodoFiscal in the request. These calls come after the
            ' menu call above. Any other value leaves only that earlier call in effect.
            If (Request("moduloplaneacion") = 1) Then

                Dim MasterEncabezado As EncabezadoAudap = Me.Master
                Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                MasterEncabezado.CargarMenuPlaneacionAnualInternas("040202", 8, ruta, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                MasterEncabezado.RutaPagina("0402020101", ruta)

            ElseIf (Request("moduloplaneacion") = 2) Then

                Dim MasterEncabezado As EncabezadoAudap = Me.Master
                Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                MasterEncabezado.CargarMenuPlaneacionAnualExternas("040201", 8, ruta, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                MasterEncabezado.RutaPagina("0402010101", ruta)

            End If
            ' Runs last, after the buttons and the grid exist with their default state, so that
            ' its disabling and hiding are what the user sees.
            Permisos()

        End If


    End Sub

    ''' <summary>
    ''' Looks up the current user's profile for this company, using the user id stored in session
    ''' under WebCambios.DATOS_SESION. Only the first row's idPerfil is used, so the query must
    ''' return at least one row, or Rows(0) throws. Matching profiles get both add buttons disabled
    ''' and the grid's third column (index 2) hidden.
    ''' </summary>
    Private Sub Permisos()
        Dim objPerfil As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As DataSet
        dsPerfil = objPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil As Object

        idPerfil = dsPerfil.Tables(0).Rows(0).Item("idPerfil")

        ' idPerfil is declared As Object, so each comparison is late-bound and converts the stored
        ' value at run time.
        If (idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17) Then
            btnAgregar.Enabled = False
            btnAdicionarOtro.Enabled = False

            gvListaProcesos.Columns(2).Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Shows the name from the first TblEmpresa row. This throws if the company id returns no row.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim objConfiguracionEmpresa As IConfiguracionEmpresa
        objConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = objConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Shows either the bound grid or the localized "lblNoExiste" message, never both. It is called
    ''' on first load and again on cancel, so the list reflects saved changes.
    ''' </summary>
    Private Sub LlenarDatosProcesos(ByVal idEmpresa As Integer)
        Dim objConfiguracionEmpresa As IConfiguracionEmpresa
        objConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsProcesoEmpresa As DsProcesoEmpresa
        dsProcesoEmpresa = objConfiguracionEmpresa.ConsultarProcesosPorEmpresa(idEmpresa)

        If (dsProcesoEmpresa.Tables(0).Rows.Count <= 0) Then
            gvListaProcesos.Visible = False
            lblNoProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoProceso.Visible = True
        Else

            gvListaProcesos.DataSource = dsProcesoEmpresa
            gvListaProcesos.DataBind()
            gvListaProcesos.Visible = True
            lblNoProceso.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' CommandArgument carries the idProcesoEmpresa of the clicked row. Only ExceptionLogicaNegocio
    ''' is caught, and its message is shown in lblNoProceso.
    ''' </summary>
    Protected Sub gvListaProcesos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaProcesos.RowCommand
        Try
            If e.CommandName = "EDITAR" Then

                ' Keeping the id in this label is what makes AgregarProceso later send this id
                ' instead of 0, so saving updates the chosen process.
                lblIdProcesoEmpresa.Text = e.CommandArgument
                CargarProceso(CInt(e.CommandArgument))
                btnAceptar.Visible = True
                mvProceso.SetActiveView(vwEdicion)

            ElseIf e.CommandName = "ELIMINAR" Then

                Dim objProcesoEmpresa As IConfiguracionEmpresa
                objProcesoEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
                objProcesoEmpresa.EliminarProcesoDeEmpresa(e.CommandArgument)
                ' After deleting, the page redirects to itself so the list is reloaded from
                ' scratch rather than rebinding the current postback's grid.
                Response.Redirect("ListarProcesos.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&diEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            lblNoProceso.Text = ex.Message
            lblNoProceso.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' The grid's data is not kept between postbacks, so each page change must bind again.
    ''' PageIndex is set before binding so the bind shows the requested page.
    ''' </summary>
    Protected Sub gvListaProcesos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaProcesos.PageIndexChanging
        Dim objConfiguracionEmpresa As IConfiguracionEmpresa
        objConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsProcesoEmpresa As DsProcesoEmpresa
        dsProcesoEmpresa = objConfiguracionEmpresa.ConsultarProcesosPorEmpresa(CInt(lblIdEmpresa.Text))
        gvListaProcesos.PageIndex = e.NewPageIndex

        ' If a search text and criterion are both present, the search is rerun so that paging
        ' stays within the filtered results rather than the full list.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaProcesos.DataSource = dsProcesoEmpresa
            gvListaProcesos.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both add buttons. Emptying lblIdProcesoEmpresa makes the next save send
    ''' idProcesoEmpresa 0, which marks a new process instead of an edit.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click, btnAdicionarOtro.Click
        txtProceso.Text = ""
        txtDetalleProceso.Text = ""
        drpTipoProceso.SelectedIndex = 0
        drpMacroproceso.SelectedIndex = 0
        lblIdProcesoEmpresa.Text = ""
        btnAceptar.Visible = True
        mvProceso.SetActiveView(vwEdicion)
    End Sub

    ''' <summary>
    ''' The search depends on the criterion chosen in rblCriterio. If neither "codigo" nor
    ''' "descripcion" is selected, nothing on the page changes.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim objProcesoEmpresa As IConfiguracionEmpresa
        objProcesoEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim idEmpresa As Integer = CInt(lblIdEmpresa.Text)
        Dim dsProcesoEmpresa As DsProcesoEmpresa

        If (rblCriterio.SelectedValue = "codigo") Then
            Dim idProcesoEmpresa As Integer
            ' A code search accepts only integer text. For example, "12" searches process 12
            ' within this company, while "12a" shows the lblValCodigoNoValido message and hides
            ' the grid.
            If Integer.TryParse(txtCriterio.Text, idProcesoEmpresa) Then
                idProcesoEmpresa = CInt(txtCriterio.Text)
                dsProcesoEmpresa = objProcesoEmpresa.BuscarProcesoPorIdProcesoEmpresa(idProcesoEmpresa, idEmpresa)
                If (dsProcesoEmpresa.Tables(0).Rows.Count <= 0) Then
                    gvListaProcesos.Visible = False
                    lblNoProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                    lblNoProceso.Visible = True
                Else
                    gvListaProcesos.DataSource = dsProcesoEmpresa
                    gvListaProcesos.DataBind()
                    gvListaProcesos.Visible = True
                    lblNoProceso.Visible = False
                    lblCodigoNoValido.Visible = False
                End If

            Else
                lblCodigoNoValido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                lblCodigoNoValido.Visible = True
                gvListaProcesos.Visible = False
            End If
        ElseIf (rblCriterio.SelectedValue = "descripcion") Then
            Dim descripcionProceso As String
            descripcionProceso = txtCriterio.Text
            ' A description search passes the text unchanged to the service, along with the
            ' company id.
            dsProcesoEmpresa = objProcesoEmpresa.BuscarProcesoPorDescripcion(idEmpresa, descripcionProceso)
            If (dsProcesoEmpresa.Tables(0).Rows.Count <= 0) Then
                gvListaProcesos.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                lblNoProceso.Visible = True
            Else
                gvListaProcesos.DataSource = dsProcesoEmpresa
                gvListaProcesos.DataBind()
                gvListaProcesos.Visible = True
                lblNoProceso.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the macroprocess dropdown with the description shown as text and the id as value. The
    ''' WebCambios helper is called after DataBind, because binding again would rebuild the item
    ''' list and drop whatever the helper added. Elsewhere the code treats SelectedIndex 0 as "no
    ''' macroprocess".
    ''' </summary>
    Protected Sub CargarMacroprocesos(ByVal idEmpresa As Integer)
        Dim objConfiguracionEmpresa As IConfiguracionEmpresa
        objConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsMacroproceso As DsMacroproceso
        dsMacroproceso = objConfiguracionEmpresa.ConsultarMacroprocesos(idEmpresa)
        drpMacroproceso.DataSource = dsMacroproceso
        drpMacroproceso.DataTextField = dsMacroproceso.TblMacroproceso.DESCRIPCIONMACROPROCESOColumn.ColumnName
        drpMacroproceso.DataValueField = dsMacroproceso.TblMacroproceso.IDMACROPROCESOColumn.ColumnName
        drpMacroproceso.DataBind()
        WebCambios.adicionaVacioADropDown(drpMacroproceso)

    End Sub

    ''' <summary>
    ''' Same pattern for the process-type dropdown, using the type name as text and IDTIPOMACRO as
    ''' value, with the "Seleccione" helper applied after binding.
    ''' </summary>
    Protected Sub CargarTipoProcesos(ByVal idEmpresa As Integer)
        Dim objConfiguracionEmpresa As IConfiguracionEmpresa
        objConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim tblTipoMacroproceso As DsTipoMacroproceso.TblTipoMacroprocesoDataTable
        tblTipoMacroproceso = objConfiguracionEmpresa.ObtenerTipoMacroproceso(idEmpresa)
        drpTipoProceso.DataSource = tblTipoMacroproceso
        drpTipoProceso.DataTextField = tblTipoMacroproceso.NOMBRETIPOColumn.ColumnName
        drpTipoProceso.DataValueField = tblTipoMacroproceso.IDTIPOMACROColumn.ColumnName
        drpTipoProceso.DataBind()
        WebCambios.adicionaVacioADropDownSeleccione(drpTipoProceso)
    End Sub

    ''' <summary>
    ''' Copies the first returned row into the edit form. A null detail becomes empty text, and a
    ''' null macroprocess or type selects index 0. Setting SelectedValue to a value not among the
    ''' items throws ArgumentOutOfRangeException, so both dropdowns must already be loaded, which
    ''' Page_Load does.
    ''' </summary>
    Protected Sub CargarProceso(ByVal idProcesoEmpresa As Integer)
        Dim objProcesoEmpresa As IConfiguracionEmpresa
        objProcesoEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsProcesoEmpresa As DsProcesoEmpresa
        dsProcesoEmpresa = objProcesoEmpresa.ConsultarProcesoPorIdProcesoEmpresa(idProcesoEmpresa)
        txtProceso.Text = dsProcesoEmpresa.TblProcesoEmpresa(0).descripcionProceso

        If (dsProcesoEmpresa.TblProcesoEmpresa(0).IsdetalleProcesoNull) Then
            txtDetalleProceso.Text = ""
        End If
        If (Not dsProcesoEmpresa.TblProcesoEmpresa(0).IsdetalleProcesoNull) Then
            txtDetalleProceso.Text = dsProcesoEmpresa.TblProcesoEmpresa(0).detalleProceso
        End If
        If dsProcesoEmpresa.TblProcesoEmpresa(0).IsidMacroprocesoNull() Then
            drpMacroproceso.SelectedIndex = 0
        Else
            drpMacroproceso.SelectedValue = dsProcesoEmpresa.TblProcesoEmpresa(0).idMacroproceso
        End If
        If (dsProcesoEmpresa.TblProcesoEmpresa(0).IsidTipoMacroprocesoNull()) Then
            drpTipoProceso.SelectedIndex = 0
        Else
            drpTipoProceso.SelectedValue = dsProcesoEmpresa.TblProcesoEmpresa(0).idTipoMacroproceso
        End If

    End Sub

    ''' <summary>
    ''' Fails validation when the detail text is longer than the TextBox's MaxLength. The localized
    ''' message receives MaxLength as its format argument; with a MaxLength of 500, for example, 501
    ''' characters are rejected and 500 pass.
    ''' </summary>
    Protected Sub cvDetalleProceso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleProceso.ServerValidate
        Dim longitudTexto As Integer
        longitudTexto = args.Value.Length

        If longitudTexto > txtDetalleProceso.MaxLength Then
            args.IsValid = False
            cvDetalleProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDetalleProceso.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Page.IsValid includes the cvDetalleProceso result above, so an over-long detail stops
        ' the save.
        If Page.IsValid Then
            AgregarProceso()
        End If

    End Sub

    ''' <summary>
    ''' Builds a one-row DsProcesoEmpresa from the form and hands it to GuardarProceso. The row is
    ''' added to the table first, so TblProcesoEmpresa(0) refers to it in each assignment below.
    ''' </summary>
    Protected Sub AgregarProceso()
        Dim dskProcesoEmpresa As New DsProcesoEmpresa
        dskProcesoEmpresa.TblProcesoEmpresa.AddTblProcesoEmpresaRow(dskProcesoEmpresa.TblProcesoEmpresa.NewTblProcesoEmpresaRow)

        ' An empty label means a new process and sends id 0. Otherwise the id stored by the EDITAR
        ' command is sent.
        If (lblIdProcesoEmpresa.Text <> "") Then
            dskProcesoEmpresa.TblProcesoEmpresa(0).idProcesoEmpresa = CInt(lblIdProcesoEmpresa.Text)
        Else
            dskProcesoEmpresa.TblProcesoEmpresa(0).idProcesoEmpresa = 0
        End If
        dskProcesoEmpresa.TblProcesoEmpresa(0).idEmpresa = CInt(lblIdEmpresa.Text)

        ' An empty macroprocess selection is stored as 0 rather than left null.
        If drpMacroproceso.SelectedValue <> "" Then
            dskProcesoEmpresa.TblProcesoEmpresa(0).idMacroproceso = Convert.ToInt32(drpMacroproceso.SelectedValue)
        Else
            dskProcesoEmpresa.TblProcesoEmpresa(0).idMacroproceso = 0
        End If
        dskProcesoEmpresa.TblProcesoEmpresa(0).descripcionProceso = txtProceso.Text
        dskProcesoEmpresa.TblProcesoEmpresa(0).detalleProceso = txtDetalleProceso.Text
        dskProcesoEmpresa.TblProcesoEmpresa(0).idTipoMacroproceso = CInt(drpTipoProceso.SelectedValue)


        Dim objProcesoEmpresa As IConfiguracionEmpresa
        objProcesoEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        ' On success, Aceptar is hidden and AdicionarOtro is shown, so the same row cannot be
        ' submitted twice. A business exception leaves Aceptar visible and shows its message in
        ' lblExito.
        Try
            objProcesoEmpresa.GuardarProceso(dskProcesoEmpresa)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            btnAdicionarOtro.Visible = True
            btnAceptar.Visible = False
        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid from the service before returning to the list view, so any saves made in
    ''' the edit view appear.
    ''' </summary>
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        LlenarDatosProcesos(CInt(lblIdEmpresa.Text))
        mvProceso.SetActiveView(vwConsulta)
    End Sub

    ''' <summary>
    ''' Any switch between views hides the success and no-data labels, so a message from one view is
    ''' not left showing in the other.
    ''' </summary>
    Private Sub mvProceso_ActiveViewChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mvProceso.ActiveViewChanged
        lblExito.Visible = False
        lblNoProceso.Visible = False
    End Sub
End Class
