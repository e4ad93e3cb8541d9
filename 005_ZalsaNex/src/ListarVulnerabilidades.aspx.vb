Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Lists a company's vulnerabilities in a paged grid and offers add, edit, delete, search and
''' report actions, all driven by query-string values such as IdEmpresa, idEstudio, idUsuario,
''' IdEstudioAmenaza and mod. On first load, Page_Load stores the company and threat-study ids in
''' labels, binds the full list, builds the master page menu and then applies profile rules through
''' Permisos. Later postbacks read those labels back, rebind the grid on paging or search, and call
''' Permisos again after every bind. Every navigation action rebuilds the query string, so the same
''' context reaches EditarVulnerabilidad, this page or the report.
''' </summary>
Public Class ListarVulnerabilidades
    Inherits BasePage

#Region "Inicio Página"
    ''' <summary>
    ''' Page fields are not kept between requests, so Page_Load restores this value from
    ''' lblIdEstudioAmenaza on every request, postbacks included.
    ''' </summary>
    Dim idEstudioAmenaza As Integer

    '''<summary>
    ''' Evento que inicia la pagina
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then

                ' CInt throws if the parameter is present but not numeric. When the parameter is
                ' absent, the field stays 0.
                idEstudioAmenaza = CInt(Request.Params("IdEstudioAmenaza"))

            End If
            ' The label keeps its text across postbacks in view state, which makes it the lasting
            ' copy of the id. When the parameter is missing the label holds "0", and the redirect
            ' handlers read that as "no threat study".
            lblIdEstudioAmenaza.Text = idEstudioAmenaza

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("idEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                ' Binding happens before Permisos runs, because Permisos hides the delete link
                ' only on rows that already exist in the grid.
                LlenarDatosVulnerabilidades(CInt(lblIdEmpresa.Text))
            End If

            Dim paginaMaster As EncabezadoAudap = Me.Master
            ' This query string is passed to the master page menu and breadcrumb, so those links
            ' keep the company, study and user context.
            Dim qs As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario")
            ' Without mod the page works in company configuration mode and the study labels stay
            ' hidden. With mod it works in study mode, loads the study name and needs idEstudio to
            ' be numeric for CInt.
            If String.IsNullOrEmpty(Request.Item("mod")) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                paginaMaster.CargarMenu("0403", 8, qs, 0, CInt(lblIdEmpresa.Text))
                paginaMaster.RutaPagina("0403020208", qs)
            Else
                obtenerNombreEstudio(Request.Item("idEstudio"))
                paginaMaster.CargarMenu("0404", 6, qs, CInt(Request.Item("IdEstudio")), CInt(lblIdEmpresa.Text))
                paginaMaster.RutaPagina("04040305", qs)
            End If
            Permisos()

        End If
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If

    End Sub

    ''' <summary>
    ''' Reads the profile of the session user for this company from the first row the DAO returns.
    ''' Lider_del_equipo, Gestor_de_empresa and ids 6 and 17 lose both the add and delete actions.
    ''' Consultor loses delete and can add only in study mode. Any other profile keeps both actions.
    ''' </summary>
    Private Sub Permisos()
        Dim _daoUsuario As DaoUsuario = New DaoUsuario

        Dim ds As DataSet = _daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim _perfil As Object = ds.Tables(0).Rows(0)("idPerfil")

        If _perfil = Sesion.perfilEnum.Lider_del_equipo OrElse _perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse _perfil = 6 OrElse _perfil = 17 Then
            btnAgregar.Enabled = False
            ' Only rows bound in the current request are touched, so every rebind (paging, search)
            ' must be followed by another call.
            For Each row As GridViewRow In gvListaVulnerabilidad.Rows
                DirectCast(row.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        ElseIf _perfil = Sesion.perfilEnum.Consultor Then
            ' Example: a Consultor who arrives with mod=1 gets an enabled add button. Without mod,
            ' the button is disabled.
            btnAgregar.Enabled = Not String.IsNullOrEmpty(Request.Item("mod"))
            For Each row As GridViewRow In gvListaVulnerabilidad.Rows
                DirectCast(row.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Cargo el nombre de la Empresa
    ''' </summary>
    ''' <param name="IdEmpresa">Identificador de la empresa</param>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim _servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa = _servicio.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row of the company table returned for the id.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    '''<summary>
    ''' Metodo que obtiene el nombre del estudio
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' Study mode hides the report button, so the report action is only offered in
        ' configuration mode.
        btnReporte.Visible = False
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        Dim _servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim _ds As LogicaNegocio.DsEstudio
        _ds = _servicioEstudio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = _ds.TblEstudio(0).nombreEstudio

    End Sub

    '''<summary>
    ''' Metodo que llena los datos de la vulnerabilidad
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la empresa</param>
    Private Sub LlenarDatosVulnerabilidades(ByVal idEmpresa As Integer)
        Dim _servicio As LogicaNegocio.Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim _ds As LogicaNegocio.DsVulnerabilidad = _servicio.ConsultarVulnerabilidades(idEmpresa)
        ' An empty result hides the grid and shows the localized "lblNoExiste" text in its place.
        If _ds.Tables(0).Rows.Count <= 0 Then
            gvListaVulnerabilidad.Visible = False
            lblNoVulnerabilidad.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoVulnerabilidad.Visible = True
        Else
            gvListaVulnerabilidad.DataSource = _ds
            gvListaVulnerabilidad.DataBind()
            gvListaVulnerabilidad.Visible = True
            lblNoVulnerabilidad.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Evento sobre el grid que se ejecuta cuando se elige una opcion
    ''' </summary>
    Protected Sub gvListaVulnerabilidad_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaVulnerabilidad.RowCommand
        ' The implicit conversion from the query-string value throws if IdEmpresa is missing or
        ' not numeric.
        Dim _idEmpresa As Integer = Request.Item("IdEmpresa")
        Dim _idVulnerabilidad As Integer
        Try
            Dim _qs As String = ""
            If Not String.IsNullOrEmpty(Request.Item("mod")) Then
                _qs = "&mod=" & Request.Item("mod")
            End If
            ' CommandArgument holds the vulnerability id placed on the row's link, and it is
            ' converted to Integer here.
            If e.CommandName = "EDITAR" Then
                _idVulnerabilidad = e.CommandArgument

                ' Response.Redirect ends the request by raising ThreadAbortException, which the
                ' Catch for ExceptionLogicaNegocio does not handle, so the second redirect runs
                ' only when this branch is skipped. Example: with label "12", the URL carries
                ' IdEstudioAmenaza=12. With "0" or "", that parameter is left out.
                If (lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0") Then
                    Response.Redirect("EditarVulnerabilidad.aspx?IdVulnerabilidad=" & _idVulnerabilidad & "&IdEmpresa=" & _idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _qs)
                End If

                Response.Redirect("EditarVulnerabilidad.aspx?IdVulnerabilidad=" & _idVulnerabilidad & "&IdEmpresa=" & _idEmpresa & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _qs)
            ElseIf e.CommandName = "ELIMINAR" Then
                _idVulnerabilidad = e.CommandArgument
                Dim _servicio As LogicaNegocio.Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                ' Business errors from the delete reach the Catch and are shown in ucErroresLN.
                ' After a successful delete, the page redirects to itself, which reloads the list
                ' as a first visit.
                _servicio.EliminarVulnerabilidad(_idVulnerabilidad)

                If (lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0") Then
                    Response.Redirect("ListarVulnerabilidades.aspx?IdEmpresa=" & _idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _qs)
                End If

                Response.Redirect("ListarVulnerabilidades.aspx?IdEmpresa=" & _idEmpresa & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _qs)
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Evento que se ejecuta cuando se cambia de pagina
    ''' </summary>
    Protected Sub gvListaVulnerabilidad_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaVulnerabilidad.PageIndexChanging
        ' The full company list is always fetched here, even when the search branch below replaces
        ' the binding.
        Dim idEmpresa As Integer = Request.Item("IdEmpresa")
        Dim _servicio As LogicaNegocio.Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsVulnerabilidad = _servicio.ConsultarVulnerabilidades(idEmpresa)
        gvListaVulnerabilidad.PageIndex = e.NewPageIndex
        ' When a search term and a criterion are both set, the search runs again so the new page
        ' index applies to the filtered results. Example: moving to page 2 during a description
        ' search binds page 2 of the matches.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaVulnerabilidad.DataSource = ds
            gvListaVulnerabilidad.DataBind()
        End If
        Permisos()
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta cuando se da clic en el botón agregar
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregar.Click
        Dim _idEmpresa As Integer
        Dim _mod As String = ""
        If Not String.IsNullOrEmpty(Request.Item("mod")) Then
            _mod = "&mod=" & Request.Item("mod")
        End If
        _idEmpresa = Request.Item("IdEmpresa")

        ' Uses the same threat-study rule as the edit command, so a new vulnerability keeps the
        ' study context when one is present.
        If (lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0") Then
            Response.Redirect("EditarVulnerabilidad.aspx?IdEmpresa=" & _idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _mod)
        End If

        Response.Redirect("EditarVulnerabilidad.aspx?IdEmpresa=" & _idEmpresa & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _mod)
    End Sub

    ''' <summary>
    ''' Evento que se ejecuta cuando se hace click en buscar
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        Dim _servicio As LogicaNegocio.Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim _idEmpresa As Integer = Request.Item("IdEmpresa")
        Dim ds As LogicaNegocio.DsVulnerabilidad
        If rblCriterio.SelectedValue = "codigo" Then
            Dim idVulnerabilidad As Integer
            ' A code that is not an integer, such as "abc", shows the invalid-code message and
            ' hides both the grid and the empty-result label, and no service call is made.
            If Integer.TryParse(txtCriterio.Text, idVulnerabilidad) Then
                idVulnerabilidad = txtCriterio.Text
                ' The search is limited to the company from the query string.
                ds = _servicio.BuscarVulnerabilidadPorIdentificador(idVulnerabilidad, _idEmpresa)
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaVulnerabilidad.Visible = False
                    lblNoVulnerabilidad.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoVulnerabilidad.Visible = True
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaVulnerabilidad.DataSource = ds
                    gvListaVulnerabilidad.DataBind()
                    gvListaVulnerabilidad.Visible = True
                    lblNoVulnerabilidad.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaVulnerabilidad.Visible = False
                lblNoVulnerabilidad.Visible = False
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim descripcion As String = txtCriterio.Text
            ds = _servicio.BuscarVulnerabilidadPorDescripcion(_idEmpresa, descripcion)
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaVulnerabilidad.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoVulnerabilidad.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoVulnerabilidad.Visible = True
                lblCodigoNoValido.Visible = False
            Else
                gvListaVulnerabilidad.DataSource = ds
                gvListaVulnerabilidad.DataBind()
                gvListaVulnerabilidad.Visible = True
                lblNoVulnerabilidad.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
        ' Runs after each search path so that rows bound by the search also get the profile rules.
        Permisos()
    End Sub

#End Region

    Protected Sub gvListaVulnerabilidad_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaVulnerabilidad.RowDataBound

    End Sub

    '''<summary>
    ''' Metodo para cargar el reporte de vulnerabilidades
    ''' </summary>
    Private Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim _mod As String = ""
        If Not String.IsNullOrEmpty(Request.Item("mod")) Then
            _mod = "&mod=" & Request.Item("mod")
        End If
        ' The report page is addressed relative to this page's folder and receives the company id
        ' from the label, together with the study, user and mod context.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteVulnerabilidad.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & _mod)
    End Sub
End Class
