Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Partial Public Class EditarTrabajosInternos
    Inherits BasePage
    ''' <summary>
    ''' Edits or creates one internal audit job for a company, fiscal period and audit type, all
    ''' read from the query string. On first load the page builds the menu and breadcrumb, fills the
    ''' company name, the fiscal-period dates and the process list, and loads an existing job when
    ''' IdTrabajo is given. The company and job ids are kept in labels across postbacks; the audit
    ''' type is kept in the idTipoAuditoria field, which is read again from the request on every
    ''' load. Saving packs the form into a one-row DsTrabajosAuditoria and passes it to the planning
    ''' service. The save buttons are disabled for read-only profiles and when the plan is finished.
    ''' </summary>
    Dim idTipoAuditoria As Integer
    Dim idEmpresa As Integer

    ''' <summary>
    ''' Runs on every request. Only the first load fills the controls; later loads rely on view
    ''' state for them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False

        If Not IsPostBack Then

            Dim encabezado As EncabezadoAudap = Me.Master
            encabezado.CargarMenuPlaneacionAnualInternas("040202", 8, "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" + Request("idUsuario"), CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina("0402020101", "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" + Request("idUsuario"))

            ' The job is loaded before the process list is bound. A DropDownList keeps a
            ' SelectedValue set on it while it is empty and applies it at DataBind, so the job's
            ' process still ends up selected.
            If Not IsNothing(Request.Params("IdTrabajo")) Then
                lblIdTrabajo.Text = Request("IdTrabajo")
                CargarTrabajo(CInt(Request.Params("IdTrabajo")))
            End If

            If Not IsNothing(Request("IdEmpresa")) Then
                ' When IdEmpresa is absent, the field keeps its default of 0, so the label below
                ' shows "0".
                idEmpresa = Request("IdEmpresa")
                Me.CargarNombreEmpresa(idEmpresa)
                Me.CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                Me.CargarComboProceso(idEmpresa)
            End If

            lblIdEmpresa.Text = idEmpresa

        End If
        ' The field does not survive between requests, so it is read again here on postbacks too.
        ' AgregarTrabajosAuditoria needs it when the save button is clicked.
        idTipoAuditoria = Request("IdTipoAuditoria")
        CargarTipoAuditoriasenTitulo(idTipoAuditoria)

        panelproceso.Visible = True

        ValidarPermisosSoloLectura()

    End Sub

    ''' <summary>
    ''' Runs after the rest of Page_Load on every request, so a button state set earlier can be
    ''' turned off again here. The user's profile comes from the first row of PerfilUsuario. The
    ''' plan's state comes from the first row of ConsultarEstadoDeplanInterno.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()

        Dim PlanAuditoria As audDaoEstadosPlaneacion

        Dim dao As New DaoUsuario
        Dim ds As DataSet = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        PlanAuditoria = New audDaoEstadosPlaneacion
        Dim dsValidar As DataSet = PlanAuditoria.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        ' With no profile row, Response.Redirect ends the request by default, so the row-0 access
        ' below is never reached.
        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' These three profiles get a read-only view: the form still shows, but it cannot be saved.
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnAceptar.Enabled = False
            btnAdicionarOtro.Enabled = False
        End If
        If dsValidar.Tables(0).Rows.Count > 0 Then
            ' The finished flag is checked both as 1 and as True, so a numeric value and a boolean
            ' value are both handled.
            If dsValidar.Tables(0).Rows(0).Item("terminado") = 1 Or dsValidar.Tables(0).Rows(0).Item("terminado") = True Then
                btnAceptar.Enabled = False
                btnAdicionarOtro.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Binds the company's processes: the description is the text and idProcesoEmpresa is the
    ''' value. The blank choice is added after binding; an empty selection is saved as process 0.
    ''' </summary>
    Private Sub CargarComboProceso(ByVal idEmpresa As Integer)
        Dim servConfiguracion As IConfiguracionEmpresa
        servConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsProcesoEmpresa As DsProcesoEmpresa = servConfiguracion.ConsultarProcesosPorEmpresa(idEmpresa)

        drpTipoProceso.DataSource = dsProcesoEmpresa
        drpTipoProceso.DataTextField = dsProcesoEmpresa.TblProcesoEmpresa.descripcionProcesoColumn.ColumnName
        drpTipoProceso.DataValueField = dsProcesoEmpresa.TblProcesoEmpresa.idProcesoEmpresaColumn.ColumnName
        drpTipoProceso.DataBind()

        WebCambios.adicionaVacioADropDownSeleccione(drpTipoProceso)
    End Sub

    ''' <summary>
    ''' The label shows the period as start and end dates joined by a dash, both taken from the
    ''' first row for the fiscal year.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servPlaneacion As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New audDaoPlanAnualAuditoria


        Dim TrabajosAvances As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = TrabajosAvances.Tables(0).Rows(0).Item("FechaInicio") & "-" & TrabajosAvances.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    ''' <summary>
    ''' The title is the "MantTrabajos" resource, then " - ", then the name of the first audit type
    ''' the service returns for this id.
    ''' </summary>
    Protected Sub CargarTipoAuditoriasenTitulo(ByVal IdTipoauditoria As Integer)
        Dim dsTipo As DsTiposAuditoria
        Dim servPlaneacion As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        dsTipo = servPlaneacion.ConsultarTiposAuditoria(IdTipoauditoria)

        lblEditarTrabajoAuditoria.Text = String.Format(GetGlobalResourceObject("idioma", "MantTrabajos")) + " - " + dsTipo.TipoAuditoria.Item(0).NombreAuditoria


    End Sub
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If Page.IsValid Then
            AgregarTrabajosAuditoria()
        End If

    End Sub
    ''' <summary>
    ''' Fills the name and detail fields from the first returned row. A process id of 0 or less
    ''' means there is no process, so the dropdown is left as it is.
    ''' </summary>
    Private Sub CargarTrabajo(ByVal IdTrabajo As Integer)

        Dim servPlaneacion As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsTrabajosAuditoria As DsTrabajosAuditoria = servPlaneacion.CargarTrabajo(IdTrabajo)
        txtTrabajoAuditoria.Text = dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).NombreTrabajoAuditoria
        txtDetalleTrabajoAuditoria.Text = dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).DetalleTrabajoAuditoria
        If (dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idProcesoEmpresa > 0) Then
            drpTipoProceso.SelectedValue = dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idProcesoEmpresa
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-row dataset from the form. The company comes from lblIdEmpresa and the year
    ''' from the query string. A job id of 0 is sent when no existing job was loaded, and the loaded
    ''' id otherwise.
    ''' </summary>
    Protected Sub AgregarTrabajosAuditoria()

        Dim servPlaneacion As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim dsTrabajosAuditoria As New DsTrabajosAuditoria()
        dsTrabajosAuditoria.TblTrabajosAuditoria.AddTblTrabajosAuditoriaRow(dsTrabajosAuditoria.TblTrabajosAuditoria.NewTblTrabajosAuditoriaRow())

        dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idEmpresa = lblIdEmpresa.Text
        dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).NombreTrabajoAuditoria = txtTrabajoAuditoria.Text
        dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).DetalleTrabajoAuditoria = txtDetalleTrabajoAuditoria.Text
        dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idTipoAuditoria = idTipoAuditoria
        dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).AnnoFiscal = Request("PeriodoFiscal")

        If drpTipoProceso.SelectedValue = "" Then
            dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idProcesoEmpresa = 0
        Else : dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idProcesoEmpresa = drpTipoProceso.SelectedValue
        End If

        If lblIdTrabajo.Text <> "" Then
            dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idTrabajoAuditoria = CInt(lblIdTrabajo.Text)
        Else : dsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).idTrabajoAuditoria = 0
        End If

        servPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        ' On success, Cancel and Accept are hidden and "add another" is shown. Only
        ' ExceptionLogicaNegocio is caught and shown in the error control; any other exception
        ' propagates.
        Try
            servPlaneacion.GuardarTrabajoAuditoria(dsTrabajosAuditoria)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

            btnCancelar.Visible = False
            btnAdicionarOtro.Visible = True
            btnAceptar.Visible = False

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    ''' <summary>
    ''' If the company is not found, the name label is hidden instead of left blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)

        Dim servConfiguracion As IConfiguracionEmpresa
        servConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsTonsultarEmpresa As DsEmpresa = servConfiguracion.CargarEmpresa(idEmpresa)

        If dsTonsultarEmpresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = dsTonsultarEmpresa.TblEmpresa.Item(0).nombreEmpresa
        Else : lblNombreEmpresa.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Reopens this page without IdTrabajo, so the form starts empty. The moduloplaneacion flag is
    ''' passed on as 1 when it was 1, and as 0 for any other value.
    ''' </summary>
    Protected Sub btnAdicionarOtro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtro.Click
        If lblIdEmpresa.Text <> "" Then
            If CDbl(Request("moduloplaneacion")) = 1 Then
                Response.Redirect("EditarTrabajosInternos.aspx?IdEmpresa=" & Request("IdEmpresa") & "&IdTipoAuditoria=" + Request("idTipoAuditoria") + "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" + Request("idUsuario"))
            Else : Response.Redirect("EditarTrabajosInternos.aspx?IdEmpresa=" & Request("IdEmpresa") & "&IdTipoAuditoria=" + Request("idTipoAuditoria") + "&moduloplaneacion=0&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" + Request("idUsuario"))
            End If
        Else : Response.Redirect("EditarTrabajosInternos.aspx")
        End If
    End Sub
    ''' <summary>
    ''' Goes back to the page whose URL was stored in the session under "paginaVolver".
    ''' </summary>
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Response.Redirect(CStr(Session("paginaVolver")))
    End Sub

    ''' <summary>
    ''' Opens process maintenance, but only in planning mode (moduloplaneacion = 1). In any other
    ''' mode the click does nothing.
    ''' </summary>
    Protected Sub btnMantProcesos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantProcesos.Click
        If CDbl(Request("moduloplaneacion")) = 1 Then
            Response.Redirect("~/Configuracion/ListarProcesos.aspx?idEmpresa=" & Request("IdEmpresa") & "&idTipoAuditoria=" + Request("idTipoAuditoria") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

End Class
