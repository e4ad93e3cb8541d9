Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Control
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.Web.ControlEncabezado
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports System.Web.UI.WebControls.WebControl
Imports Com.Alvozo.Web
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Presentacion.Control
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Linq
Imports System.Web.HttpContext

Partial Class ProgramacionListarEmpresasAuditadas
    Inherits BasePage

    Dim idEmpresa As Int32
    Dim parametros As String
    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
    Dim contador As Integer = 0

    ''' <summary>
    ''' Finalidad: Procedimiento que se ejecuta cuando llega el postback
    ''' Fecha: 12/09/2017
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of every request, so it only shows when a
        ' handler later in the same request reports an error.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' Example: IdEmpresa=5, PeriodoFiscal=2020 and idUsuario=7 give
            ' "?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=2020&idUsuario=7", which the menu and
            ' breadcrumb carry on their links.
            parametros = "?idEmpresa=" + Request.Item("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request.Item("PeriodoFiscal") + "&idUsuario=" + Request.Item("idUsuario")
            masterPage.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
            masterPage.RutaPagina("0402010302", parametros)

            If Not IsNothing(Request.Item("ProgramacionVisita")) Then
                ' The query-string value is HTML-encoded before it goes into the label.
                lblProgramacionVisitas.Text = Server.HtmlEncode(Request.Item("ProgramacionVisita"))
            End If

            If Not IsNothing(Request("IdEmpresa")) Then
                ' This call must run before the checks below. Binding the grid fires RowDataBound,
                ' which counts the companies with no programmed visits in contador.
                LlenarEmpresasAuditadas(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))

                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))

                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)

                Dim estado As New audDaoEstadosPlaneacion
                Dim respuesta As DataSet = estado.ConsultarMaximopasoTerminadoexternas(CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")))
                ' This runs only when every listed company has programmed visits (contador is 0)
                ' and the highest finished step is below the "id" query value. In that case step
                ' 0402010401 is marked "T" and the menu is reloaded so it shows the new state.
                If contador = 0 And respuesta.Tables(0).Rows(0).Item("maximo") < Request.Item("id") Then
                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(CInt(Request.Item("idEmpresa")), CInt(Request.Item("PeriodoFiscal")), "T", "040201", "0402010401")
                    parametros = "?idEmpresa=" + Request.Item("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request.Item("PeriodoFiscal") + "&idUsuario=" + Request.Item("idUsuario")
                    masterPage.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
                End If

                Dim dsEstadoPerfil As DataSet = estado.ConsultarEstadoDeplanExternas(CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")))
                If contador = 0 Then

                    ' The "terminado" column is compared both as 0/1 and as Boolean. If no row is
                    ' returned, or the plan is not finished, the close button is shown. It is
                    ' hidden when the value is 1 or True.
                    If dsEstadoPerfil.Tables(0).Rows.Count = 0 OrElse (dsEstadoPerfil.Tables(0).Rows(0).Item("terminado") = 0 Or dsEstadoPerfil.Tables(0).Rows(0).Item("terminado") = False) Then
                        btnCerrarPlan.Visible = True
                    ElseIf dsEstadoPerfil.Tables(0).Rows(0).Item("terminado") = 1 Or dsEstadoPerfil.Tables(0).Rows(0).Item("terminado") = True Then
                        btnCerrarPlan.Visible = False
                    End If
                End If

                If contador > 0 Then
                    ' If at least one company still has no visits (for example 3 companies, 1
                    ' unprogrammed, so contador = 1), step 0402010302 is marked "T" and the menu
                    ' is rebuilt instead.
                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(CInt(Request.Item("idEmpresa")), CInt(Request.Item("PeriodoFiscal")), "T", "040201", "0402010302")
                    parametros = "?idEmpresa=" + Request.Item("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request.Item("PeriodoFiscal") + "&idUsuario=" + Request.Item("idUsuario")
                    masterPage.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
                End If

            End If

        End If

        ' This also runs on postbacks, so paging and the row command can use idEmpresa after the
        ' field has been reset.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        ValidarPermisosSoloLectura()

    End Sub

    Sub ValidarPermisosSoloLectura()
        Dim DaoPerfil As New DaoUsuario
        ' The user's profile is looked up from the session user and the idEmpresa query value.
        Dim DsPerfil As DataSet = DaoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request.Item("idEmpresa")), 0)
        Dim estadoPerfil As New audDaoEstadosPlaneacion
        Dim dsEstadoPerfil As DataSet = estadoPerfil.ConsultarEstadoDeplanExternas(CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")))

        ' If the user has no profile for this company, the request ends here with a redirect, so
        ' the row read below is not reached.
        If DsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Company managers, team leaders and consultors never see the close button.
        If DsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or DsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or DsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnCerrarPlan.Visible = False

        End If

        'CUANDO YA ESTA TERMINADO SE DESABILITA
        If dsEstadoPerfil.Tables(0).Rows.Count > 0 Then
            If dsEstadoPerfil.Tables(0).Rows(0).Item("terminado") = 1 Or dsEstadoPerfil.Tables(0).Rows(0).Item("terminado") = True Then
                btnCerrarPlan.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The label shows the fiscal period as "FechaInicio-FechaFin", taken from the first row
    ''' returned for the given year.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicioPlaneacionAuditoria As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim dao As New audDaoPlanAnualAuditoria
        Dim dsPeriodoFiscal As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = dsPeriodoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPeriodoFiscal.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Int32)
        Dim servicioConfiguracionEmpresa As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicioConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Only the first company row is used for the name label.
        Dim FilaDatos As DsEmpresa.TblEmpresaRow = ds.TblEmpresa(0)
        lblNombreEmpresa.Text = FilaDatos.nombreEmpresa
    End Sub

    ''' <summary>
    ''' finalidad: consultar las empresas auditadas
    ''' </summary>
    Private Sub LlenarEmpresasAuditadas(ByVal idEmpresa As Int32)
        Dim servicioPlaneacionAuditoria As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim empresa As New audDaoEmpresa
        ' The list comes from the idEmpresa and PeriodoFiscal query values, not from the method
        ' parameter.
        Dim dsEmpresaXauditar As DsEmpresaXAuditar = empresa.ReporteEmpresasAuditadasPorEntidadSeleccionadas(CInt(Request.Item("idEmpresa")), CInt(Request.Item("PeriodoFiscal")))

        ' Each company's empresaprogamado flag is set in the in-memory dataset before binding. It
        ' is True when the service returns at least one candidate audit job for that company in
        ' the period.
        For Each rowEmpresa As DsEmpresaXAuditar.TblEmpresaXAuditarRow In dsEmpresaXauditar.TblEmpresaXAuditar
            Dim ds As DsTrabajoAudCandidato = servicioPlaneacionAuditoria.ConsultarProgramacionVisitasPorEntidadAuditada(rowEmpresa.idEmpresa, CInt(Request.Item("periodoFiscal")), Request.Item("idEmpresa"))
            If ds.TblTrabajoAudCandidato.Count > 0 Then
                rowEmpresa.empresaprogamado = True
            Else
                rowEmpresa.empresaprogamado = False
            End If

        Next
        ' If there are no companies, the grid is hidden and a localized "no records" message is
        ' shown instead.
        If dsEmpresaXauditar.Tables(0).Rows.Count <= 0 Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEmpresa.Visible = True
        Else
            gvEmpresas.DataSource = dsEmpresaXauditar
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' finalidad: mandar a la pagina que se solicito
    ''' </summary>
    Protected Sub gvEmpresas_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            If (e.CommandName = "VER") Then
                Dim idEmpresaAuditada As Int32
                ' The command argument holds the id of the audited company in the clicked row.
                idEmpresaAuditada = CInt(e.CommandArgument)
                ' The auditing company comes from idEmpresa, which Page_Load has already restored
                ' from the label before this event runs.
                Response.Redirect("ListarTrabajosPlanAnual.aspx?IdEmpresaAuditada=" + CStr(idEmpresaAuditada) + "&IdEmpresaAuditora=" + CStr(idEmpresa) + "&moduloplaneacion=2&PeriodoFiscal=" + Request.Item("PeriodoFiscal") + "&idUsuario=" + Request.Item("idUsuario"))

            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are caught and shown in the error control. Any other
            ' exception is not handled here.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' finalidad: evento en el cambio de pagina
    ''' </summary>
    Protected Sub gvEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvEmpresas.PageIndexChanging
        gvEmpresas.PageIndex = e.NewPageIndex
        ' Changing pages queries and binds the grid again. The contador it updates is no longer
        ' used, because Page_Load's checks have already run.
        LlenarEmpresasAuditadas(idEmpresa)

    End Sub

    ''' <summary>
    ''' finalidad: dar formato a los renglones del grid
    ''' </summary>
    Protected Sub gvEmpresas_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvEmpresas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblrealizado As Label = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblRespondido As Label = CType(e.Row.FindControl("lblRespondido"), Label)
            ' The row counts as done when the hidden label's text equals "True". Any other text,
            ' including empty, shows "No" and adds to the counter.
            If lblrealizado.Text = Boolean.TrueString Then
                lblRespondido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblRespondido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
                contador = contador + 1
            End If
        End If
    End Sub

    Protected Sub btnCerrarPlan_Click(sender As Object, e As EventArgs) Handles btnCerrarPlan.Click
        Dim daoEstadosPlaneacion As New audDaoEstadosPlaneacion
        ' The button's visibility is read after Page_Load, so the plan is closed only if the
        ' permission and finished-plan checks in this request left the button visible.
        If btnCerrarPlan.Visible Then
            daoEstadosPlaneacion.CerrarPlanAnualExternas(CInt(Request.Item("idEmpresa")), Request.Item("periodoFiscal"))
        End If
        ' The button is hidden after closing, so the plan cannot be closed a second time from this
        ' rendered page.
        btnCerrarPlan.Visible = False
    End Sub
End Class
