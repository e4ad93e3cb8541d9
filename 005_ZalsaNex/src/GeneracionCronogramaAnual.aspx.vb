Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class ListarTrabajosParaCronograma
    Inherits BasePage
    ''' <summary>
    ''' Company id for the request; Page_Load reads it from the query string on first load and from
    ''' lblIdEmpresa when that label holds a value.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idTipoAuditoria As Integer
    Dim idTrabajoAuditoria As Integer
    Dim accion As String
    ''' <summary>
    ''' Number of grid rows whose lblSi text is not "True", counted by RowDataBound while the grid
    ''' binds. ValidarEstados reads it, so the count is only meaningful after
    ''' LlenarTrabajosAuditoria has run in the same request.
    ''' </summary>
    Dim contador As Integer = 0
    Dim parametros As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False


        If (Not IsPostBack) Then

            Dim master As EncabezadoAudap = Me.Master
            ' Query string passed to the master page so the planning menu and breadcrumb links
            ' carry the company, fiscal period and user.
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=" + "1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            master.RutaPagina("0402020302", parametros)

            ' The company name and fiscal period are loaded only when IdEmpresa is present;
            ' otherwise idEmpresa keeps its default of 0 and lblNoEmpresa shows that.
            If Not IsNothing(Request("IdEmpresa")) Then

                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))

            End If

            lblNoEmpresa.Text = idEmpresa


            ' Binding the grid must come before ValidarEstados, because RowDataBound fills
            ' contador during this call.
            LlenarTrabajosAuditoria(idTipoAuditoria)

            Me.ValidarEstados()

        End If

        ' Page fields are rebuilt on every request, so on postbacks idEmpresa is taken from
        ' lblIdEmpresa when that label holds a value.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        ' Runs on every request, after ValidarEstados on first load. It can therefore hide
        ' btnCerrarPlan again after ValidarEstados has shown it.
        Me.ValidarPermisosSoloLectura()

    End Sub

    ''' <summary>
    ''' Updates the planning step state from the count of pending works, then sets whether the plan
    ''' can be closed.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim estadoPlaneacion As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion()
        Dim maximo As Data.DataSet = estadoPlaneacion.ConsultarMaximopasoTerminadointernas(Request("periodoFiscal"), Request("idEmpresa"))
        Dim terminado As Data.DataSet

        ' With no pending rows, and the highest finished step below the "id" request value, step
        ' 0402020401 is marked "T" and the menu is reloaded so it shows the new state.
        If contador = 0 And (maximo.Tables(0).Rows(0)("maximo") < Request("id")) Then

            Dim siteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            siteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020401")
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=" + "1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            Dim master As EncabezadoAudap = Me.Master
            master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))

        ElseIf contador > 0 Then

            Dim siteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            siteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020302")
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=" + "1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            Dim master As EncabezadoAudap = Me.Master
            master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))


        End If

        If contador = 0 Then

            terminado = estadoPlaneacion.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

            ' The "terminado" column is compared with both 0/1 and False/True, so a numeric or a
            ' bit column both work. A missing row counts as not closed and shows the button.
            If terminado.Tables(0).Rows.Count = 0 OrElse (terminado.Tables(0).Rows(0)("terminado") = 0 Or terminado.Tables(0).Rows(0)("terminado") = False) Then
                Me.btnCerrarPlan.Visible = True
            ElseIf terminado.Tables(0).Rows(0)("terminado") = 1 Or terminado.Tables(0).Rows(0)("terminado") = True Then
                Me.btnCerrarPlan.Visible = False

            End If

        End If


    End Sub

    Public Sub ValidarPermisosSoloLectura()


        Dim siteMap2 As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Looks up the signed-in user's profile for this company, using the user id from the
        ' session object.
        Dim tablaPerfiles As Data.DataSet = siteMap2.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        Dim estadoActual As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion()
        Dim estadoPlaneacion As Data.DataSet = estadoActual.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        ' When the user has no profile for the company, Response.Redirect ends the request, so the
        ' row access on the next line is never reached.
        If tablaPerfiles.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked. Gestor_de_empresa, Lider_del_equipo and Consultor
        ' users can view the page but cannot close the plan.
        If tablaPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or tablaPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or tablaPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then

            Me.btnCerrarPlan.Visible = False

        End If



        ' A plan already marked terminado = 1 hides the button whatever the user's profile.
        If estadoPlaneacion.Tables(0).Rows.Count > (0) AndAlso (estadoPlaneacion.Tables(0).Rows(0)("terminado") = 1) Then
            Me.btnCerrarPlan.Visible = False

        End If


    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim audPlaneacionAuditoria = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria), Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim planAuditoriaAnual = New audDaoPlanAnualAuditoria
        Dim annoFiscalPlan As Data.DataSet = planAuditoriaAnual.ConsultarAnnoFiscal(annoFiscal)
        ' The period label is built from the first row as FechaInicio-FechaFin, so the fiscal
        ' period query must return at least one row.
        lblPeriodoPlanAuditoria.Text = annoFiscalPlan.Tables(0).Rows(0)("FechaInicio") & "-" & annoFiscalPlan.Tables(0).Rows(0)("FechaFin")

    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)

        Dim config = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim ds As Com.Alvozo.LogicaNegocio.DsEmpresa = config.CargarEmpresa(idEmpresa)

        ' When no company is found, the name label is hidden instead of left blank.
        If ds.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = ds.TblEmpresa.Item(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
        End If

    End Sub

    'llenar los trabajos de auditoria
    Private Sub LlenarTrabajosAuditoria(ByVal idTipoAuditoria As Integer)

        Dim audPlaneacionAuditoria = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria), Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria)

        ' Loads the works already selected for this company and fiscal period. These are the rows
        ' of the schedule grid.
        Dim dsTrabajosAuditoria As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria = audPlaneacionAuditoria.ConsultartrabajosSeleccionados(Request("periodoFiscal"), Request("idEmpresa"))

        ' Panel1 is made visible only for a positive type id and is otherwise left as the markup
        ' sets it.
        If idTipoAuditoria > 0 Then
            Panel1.Visible = True
        End If

        gvListaTrabajosAuditoriaCronograma.DataSource = dsTrabajosAuditoria
        gvListaTrabajosAuditoriaCronograma.DataBind()
        gvListaTrabajosAuditoriaCronograma.Visible = True

    End Sub

    Protected Sub gvListaTrabajosAuditoriaCronograma_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaTrabajosAuditoriaCronograma.RowCommand
        ' A local variable that hides the field and is read straight from the request, because
        ' page fields are reset on postback.
        Dim idEmpresa As Integer = Request("IdEmpresa")

        Try

            ' Only the RESPONDER command is handled; its CommandArgument carries the id of the
            ' audit work in that row.
            If e.CommandName = "RESPONDER" Then
                idTrabajoAuditoria = e.CommandArgument
                Dim BtnEnviar As LinkButton = e.CommandSource
                Dim FilaSeleccionada As GridViewRow = BtnEnviar.Parent.Parent

                Dim audPlaneacionAuditoria As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria), Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria)
                Dim dsTrabAudCandidato As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = audPlaneacionAuditoria.ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(idTrabajoAuditoria, Request("periodoFiscal"), Request("idEmpresa"))

                ' If candidate data already exists for the work, the detail page opens in
                ' "Modificar" mode; otherwise it opens in "Agregar" mode.
                If dsTrabAudCandidato.TblTrabajoAudCandidato.Count > 0 Then
                    accion = "Modificar"
                Else
                    accion = "Agregar"
                End If

                Response.Redirect("DetallarPlanInterno.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdTrabajoAudCandidato=" + CStr(idTrabajoAuditoria) + "&texto=" + accion + "&moduloplaneacion=" + "1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))

            End If

        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    Protected Sub gvListaTrabajosAuditoriaCronograma_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaTrabajosAuditoriaCronograma.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblResp As Label
            Dim lblSiResp As Label
            Dim lblSi As Label = e.Row.FindControl("lblSi")
            lblSiResp = e.Row.FindControl("lblRespondido")
            lblResp = e.Row.FindControl("lblResponder")

            ' The hidden lblSi text is compared with Boolean.TrueString ("True"). Answered rows
            ' show the localized "yes" text and an edit link; all other rows show "no" and an add
            ' link, and they count as pending.
            If lblSi.Text = Boolean.TrueString Then
                lblSiResp.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
                lblResp.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEditar"))

            Else

                lblSiResp.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                lblResp.Text = String.Format(GetGlobalResourceObject("Idioma", "btnAgregar"))
                contador = contador + 1

            End If

        End If

    End Sub


    Protected Sub btnCerrarPlan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCerrarPlan.Click
        Dim terminarPlan As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion()
        ' The close runs only when the button is still visible. Load runs before this click
        ' handler, so the profile and plan-state checks have already hidden the button for users
        ' who may not close the plan.
        If Me.btnCerrarPlan.Visible Then
            terminarPlan.CerrarPlanAnualInternas(Request("idEmpresa"), Request("periodoFiscal"))
        End If
        ' The button is hidden after the click, so it cannot be used to close the plan a second
        ' time from this page.
        Me.btnCerrarPlan.Visible = False
    End Sub


End Class
