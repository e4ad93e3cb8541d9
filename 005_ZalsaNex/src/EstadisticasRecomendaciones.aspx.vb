Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl

Public Class EstadisticasRecomendaciones
    Inherits BasePage
    ''' <summary>
    ''' Shared field, so the value set in Page_Load is held by the class rather than by a page
    ''' instance, and it is overwritten on each first load that carries IdEmpresa.
    ''' </summary>
    Public Shared idEmpresa As Integer
    Public Shared idEstudio As Integer
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The clicked item's Value is parsed as the view index, so item values must match view
        ' positions in mvEnvioAlertas.
        mvEnvioAlertas.ActiveViewIndex = Integer.Parse(e.Item.Value)
        ' For example, clicking the item with value "1" shows view 1, locks item 1 and unlocks
        ' items 0 and 2. Moving to another tab also hides the success label.
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then MenuPestanas.Items(i).Selectable = False
                If e.Item.Value = 1 Then MenuPestanas.Items(i).Selectable = False
                If e.Item.Value = 2 Then MenuPestanas.Items(i).Selectable = False


            Else
                MenuPestanas.Items(i).Selectable = True
                lblExito.Visible = False

            End If

        Next
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On first load only, the first tab is selected and selected items get a solid black
        ' border.
        If Not Page.IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If
        If IsPostBack = False Then
            Dim paginaMaestra As EncabezadoAudap = Me.Master
            ' Company and user ids come from the query string and are passed to the master page's
            ' menu and breadcrumb loaders.
            Dim rutaparametros As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario")
            paginaMaestra.CargarMenu("00", 0, rutaparametros, Request("idEstudio"), Request("IdEmpresa"))
            paginaMaestra.RutaPagina("0404", rutaparametros)

            ' The company name is loaded only when IdEmpresa is present.
            If Not IsNothing(Request("IdEmpresa")) Then
                Dim empresaId As Integer = Request("IdEmpresa")
                idEmpresa = empresaId
                CargarNombreEmpresa(empresaId)

            End If
            ' Hands the two date boxes and the stage list to CargarRangoFechasyEtapas for this
            ' company.
            CargarRangoFechasyEtapas(CInt(Request("IdEmpresa")), txtFechainicial, txtFechaFinal, drpEtapa)
        End If
        ' Runs on every request, postbacks included, so each action rechecks the user's profile.
        validarPermisos()
    End Sub

    Protected Sub btnCalendarioinicial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarioinicial.Click
        Calendarinicial.Visible = True
    End Sub

    Protected Sub Calendarinicial_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendarinicial.SelectionChanged
        ' The date is written with the current culture's short format, which is the format CDate
        ' reads back when the range is saved.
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
        ' Hidden first, so the label only shows after a save in this same postback completes.
        lblExito.Visible = False
        If Not Page.IsValid Then Exit Sub
        ' CDate parses both boxes with the current culture.
        GuardarRangoFechas(CInt(Request("IdEmpresa")), CDate(txtFechainicial.Text), CDate(txtFechaFinal.Text))
        lblExito.Visible = True
    End Sub

    ' Responsables de implantar (RI) y auditores asignados (AA): el reporte elegido de la pestaña, de la etapa elegida
    Protected Sub btnReportesRI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReportesRI.Click
        ' Must be set before AbrirReporte, which reads this label to build the report URL.
        lblTipoResponsabilidad.Text = "RI"
        AbrirReporte("ResponsablerporRecomendacionparaEnvioCorreo", "CorreosEnviadosResponsablesdeImplantaroSupervisar")
    End Sub

    Protected Sub btnReportesRI0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReportesRI0.Click
        lblTipoResponsabilidad.Text = "AA"
        AbrirReporte("ResponsableSeguimientoporRecomendacionparaEnvioCorreo", "CorreosEnviadosResponsablesSeguimiento")
    End Sub

    Private Sub AbrirReporte(ByVal paginaPorVencer As String, ByVal paginaCorreosEnviados As String)
        ' The URL combines the chosen report type, the two page names, the chosen stage and the
        ' RI/AA tag, then leaves the page.
        Response.Redirect(RutaReporte(Request, drpReportesRPorTipoAuditoria.SelectedValue, paginaPorVencer, paginaCorreosEnviados, drpEtapa.SelectedValue, lblTipoResponsabilidad.Text))
    End Sub
    Sub validarPermisos()
        Dim daousuario As ConfiguracionEmpresa.DaoUsuario
        daousuario = New ConfiguracionEmpresa.DaoUsuario
        Dim dt As DataSet

        ' Looks up the session user's profile for the company in the query string.
        dt = daousuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' A user with no profile row for this company is sent to the no-permissions page.
        If dt.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        Dim perfil As Object = dt.Tables(0).Rows(0)("idPerfil")
        Dim esPerfilAutorizado As Boolean = If(perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17, True, False)
    End Sub
    Private Sub CargarNombreEmpresa(empresaId As Integer)
        Dim _serv As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        _serv = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As LogicaNegocio.DsEmpresa = _serv.CargarEmpresa(empresaId)
        ' A result above zero marks a sample company, so the name gets "-" plus the localized
        ' lblEjemplo text from the Idioma resources.
        Dim Ejemplo As Integer = dao.EmpresaEjemplo(empresaId)
        If Ejemplo > 0 Then
            ' Reads the first company row, so the lookup is expected to return at least one.
            lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
        End If

    End Sub
End Class
