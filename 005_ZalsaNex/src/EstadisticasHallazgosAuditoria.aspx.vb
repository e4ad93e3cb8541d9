Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls


''' <summary>
''' Serves a page where, for the company given by the IdEmpresa query value, the user saves a date
''' range and opens follow-up reports picked by tab, report type and stage. On first load it selects
''' the first tab, builds the master page menu and path from the query string, shows the company
''' name and hands the date boxes and stage list to CargarRangoFechasyEtapas. validarPermisos then
''' runs on every request. Each calendar button shows a calendar whose selection fills the matching
''' date box, and the save button stores the range once validators pass. The menu switches the
''' MultiView, and the two report buttons put RI or AA in a label before AbrirReporte redirects with
''' it.
''' </summary>
Public Class EstadisticasHallazgosAuditoria
    Inherits BasePage
    Protected WithEvents lblIdEmpresa As Label
    ''' <summary>
    ''' Being Shared, this value is common to every request and user served by the same application.
    ''' Page_Load writes it, and nothing shown here reads it.
    ''' </summary>
    Public Shared idEmpresa As Integer
    Public Shared idEstudio As Integer
    Protected WithEvents lblTipoSeguimiento As Label
    Protected WithEvents lblTipoResponsabilidad As Label
    Protected WithEvents lblNivelInforme As Label
    Protected WithEvents lblNomEmpresa As System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Label
    Protected WithEvents lblResultadosporSitioyamenaza As Label
    Protected WithEvents lblSeleccioneRangoFechas As Label
    Protected WithEvents lblFechaInicial As Label
    Protected WithEvents lblFechaFinal As Label
    Protected WithEvents txtFechainicial As TextBox
    Protected WithEvents btnCalendarioinicial As Button
    Protected WithEvents Calendarinicial As Calendar
    Protected WithEvents cvtxtFechainicial As CompareValidator
    Protected WithEvents rvFechaInicial As RequiredFieldValidator
    Protected WithEvents lblobligafechaInicial As Label
    Protected WithEvents txtFechaFinal As TextBox
    Protected WithEvents btnCalendarioFinal As Button
    Protected WithEvents Calendariofinal As Calendar
    Protected WithEvents cvtxtFechaFinal As CompareValidator
    Protected WithEvents rvFechaFinal As RequiredFieldValidator
    Protected WithEvents lblFechaFinalObligatoria As Label
    Protected WithEvents btnGuardarFiltroFechas As Button
    Protected WithEvents lblExito As Label
    Protected WithEvents MenuPestanas As Menu
    Protected WithEvents mvEnvioAlertas As MultiView
    Protected WithEvents vwEnvioAlertasRI As View
    Protected WithEvents lblSeleccioneEtapa As Label
    Protected WithEvents drpEtapa As DropDownList
    Protected WithEvents drpReportesRPorTipoAuditoria As DropDownList
    Protected WithEvents btnReportesRI As Button
    Protected WithEvents vwEnvioAlertasAA As View
    Protected WithEvents lblNoInfoAuditoresAsignados As Label
    Protected WithEvents btnReportesRI0 As Button
    Protected WithEvents lblNoInfo As Label

    ''' <summary>
    ''' The item Value serves as both the MultiView index and the tab position, so item values must
    ''' be 0, 1, 2 in view order. Int32.Parse throws on a non-numeric value. Example: clicking Value
    ''' 1 shows view 1, makes tab 1 unselectable and the other tabs selectable, and hides the
    ''' success label.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvEnvioAlertas.ActiveViewIndex = Int32.Parse(e.Item.Value)
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If (i = e.Item.Value) Then

                ' Only values 0, 1 and 2 make the clicked tab unselectable. Any other value leaves
                ' it selectable.
                If (e.Item.Value = 0) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If (e.Item.Value = 1) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If (e.Item.Value = 2) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else

                MenuPestanas.Items(i).Selectable = True
                lblExito.Visible = False
            End If
        Next
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Selection styling and the default first tab are applied only on the initial request.
        If Not Page.IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = Web.UI.WebControls.BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = Web.UI.WebControls.BorderStyle.Solid
        End If

        If Not IsPostBack Then

            Dim maestra As EncabezadoAudap
            maestra = Me.Master()

            Dim cadena As String
            ' This query string is passed to the menu and page path. Example: IdEmpresa=5 and
            ' idUsuario=9 give "?idEmpresa=5&idUsuario=9". A missing value leaves its part empty.
            cadena = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            maestra.CargarMenu("00", 0, cadena, CInt(Request("idEstudio")), Request("IdEmpresa"))
            maestra.RutaPagina("0404", cadena)

            If Not IsNothing(Request("IdEmpresa")) Then
                Dim idEmpresaActual As Integer = Request("IdEmpresa")
                idEmpresa = idEmpresaActual
                CargarNombreEmpresa(idEmpresaActual)
            End If
            ' This runs even without IdEmpresa, in which case CInt(Nothing) passes 0. A
            ' non-numeric value throws here.
            CargarRangoFechasyEtapas(CInt(Request("IdEmpresa")), txtFechainicial, txtFechaFinal, drpEtapa)

        End If
        ' This runs on postbacks too, and Load comes before control events. A user with no profile
        ' for the company is redirected before any button handler acts.
        Me.validarPermisos()
    End Sub

    Protected Sub btnCalendarioinicial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarioinicial.Click
        Calendarinicial.Visible = True
    End Sub

    Protected Sub Calendarinicial_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendarinicial.SelectionChanged
        ' ToShortDateString follows the current culture. The save handler reads the text back with
        ' CDate under that same culture.
        txtFechainicial.Text = Calendarinicial.SelectedDate.ToShortDateString()
        Calendarinicial.Visible = False
    End Sub

    Protected Sub btnCalendarioFinal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarioFinal.Click
        Calendariofinal.Visible = True
    End Sub

    Protected Sub Calendariofinal_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendariofinal.SelectionChanged
        txtFechaFinal.Text = Calendariofinal.SelectedDate.ToShortDateString()
        Calendariofinal.Visible = False
    End Sub

    Protected Sub btnGuardarFiltroFechas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarFiltroFechas.Click
        lblExito.Visible = False
        ' The required and compare validators must pass before CDate parses both boxes. On failure
        ' the success label stays hidden.
        If Not Page.IsValid Then Exit Sub
        GuardarRangoFechas(CInt(Request("IdEmpresa")), CDate(txtFechainicial.Text), CDate(txtFechaFinal.Text))
        lblExito.Visible = True
    End Sub

    ' Responsables de implantar (RI) y auditores asignados (AA): el reporte elegido de la pestaña, de la etapa elegida
    Protected Sub btnReportesRI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReportesRI.Click
        ' The label carries the responsibility code into the URL built by AbrirReporte, so it must
        ' be set before that call.
        lblTipoResponsabilidad.Text = "RI"
        AbrirReporte("ResponsablerporRecomendacionparaEnvioCorreo", "CorreosEnviadosResponsablesdeImplantaroSupervisar")
    End Sub

    Protected Sub btnReportesRI0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReportesRI0.Click
        lblTipoResponsabilidad.Text = "AA"
        AbrirReporte("ResponsableSeguimientoporRecomendacionparaEnvioCorreo", "CorreosEnviadosResponsablesSeguimiento")
    End Sub

    Private Sub AbrirReporte(ByVal paginaPorVencer As String, ByVal paginaCorreosEnviados As String)
        ' RutaReporte receives both page names plus the selected report type, stage and code.
        ' Response.Redirect ends the request, so nothing after this call runs.
        Response.Redirect(RutaReporte(Request, drpReportesRPorTipoAuditoria.SelectedValue, paginaPorVencer, paginaCorreosEnviados, drpEtapa.SelectedValue, lblTipoResponsabilidad.Text))
    End Sub

    Sub validarPermisos()
        'If exclusividad vista modo auditoria
        Dim dtsPerfil As DataSet
        Dim objDaoUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The profile is looked up for the session user and the query company. The session must
        ' hold a Sesion under WebCambios.DATOS_SESION, or this line throws.
        dtsPerfil = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' An empty result means no profile, and the redirect ends the request. This keeps the next
        ' line from reading a row that isn't there.
        If dtsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        Dim idPerfil As Object = dtsPerfil.Tables(0).Rows(0).Item("idPerfil")
        Dim esModoAuditoria As Boolean = If(idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17, True, False)
    End Sub

    ''' <summary>
    ''' The company row comes from the configuration service, while the EmpresaEjemplo count comes
    ''' separately from the DAO. A positive count appends a hyphen and the localized "lblEjemplo"
    ''' text. TblEmpresa must have at least one row, or Item(0) throws.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim objDao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Dim resEmpresaEjemplo As Integer
        resEmpresaEjemplo = objDao.EmpresaEjemplo(IdEmpresa)
        If (resEmpresaEjemplo > 0) Then
            lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa & "-" & String.Format(CType(GetGlobalResourceObject("Idioma", "lblEjemplo"), String))
        Else
            lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
        End If
    End Sub


End Class
