Imports Com.Alvozo.AccesoDatos.audConfiguracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Imports com.Alvozo.LogicaNegocio
Imports com.Alvozo.AccesoDatos.Configuracion
Imports com.Alvozo.LogicaNegocio.Configuracion
Imports com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports System.Data
Imports com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports com.Alvozo.AccesoDatosImpl
Imports com.Alvozo.Comunes
Imports com.Alvozo.Comunes.Enumeraciones

''' <summary>
''' Lists a company's risk categories in a grid, searches them by numeric code or by description,
''' pages through them, and sends the user to edit, delete, relation or report pages. Page_Load
''' builds the planning menu from the moduloplaneacion query value, binds the grid on the first
''' request, and stores the company id in a label so that later postbacks can recover it. Binding
''' the grid recreates its rows, so one of the two read-only validators runs after every bind to
''' hide the delete links again. Every redirect passes the company, module, fiscal period, risk
''' model and user query values on to the next page.
''' </summary>
Public Class audListarCategorias
    Inherits BasePage
    ''' <summary>
    ''' Company id used by the event handlers. Page_Load refills it from lblIdEmpresa on every
    ''' request, because the query string is only read on the first load and the handlers run after
    ''' Load.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudio As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        ' A moduloplaneacion value of 1 loads the internal annual-planning menu and breadcrumb.
        ' Otherwise the external ones are loaded, with their own section codes.
        If (Request("moduloplaneacion") = 1) Then
            Dim menuanualesInternas As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same query string goes to both the menu and the breadcrumb, so their links keep
            ' the company, module, fiscal period and user.
            Dim ApaginaInternas As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            menuanualesInternas.CargarMenuPlaneacionAnualInternas("040202", 8, ApaginaInternas, Request("PeriodoFiscal"), Request("IdEmpresa"))
            menuanualesInternas.RutaPagina("0402020103", ApaginaInternas)
        Else
            Dim menuanualesExternas As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim ApaginaExternas As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            menuanualesExternas.CargarMenuPlaneacionAnualExternas("040201", 8, ApaginaExternas, Request("PeriodoFiscal"), Request("IdEmpresa"))
            menuanualesExternas.RutaPagina("0402010103", ApaginaExternas)
        End If
        ' The list and the company name are loaded only on the first request. On postbacks the
        ' grid and labels come back from view state.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosCategorias(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
        End If
        ' The label keeps the company id across postbacks. CInt throws if the label holds text
        ' that is not a number.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        ' This runs on every load, postbacks included, because view state restores the rows with
        ' their delete links visible.
        If (Request("moduloplaneacion") = 1) Then
            ValidarPermisosSoloLecturaInternas()
        Else
            ValidarPermisosSoloLecturaexternas()
        End If
    End Sub

    ''' <summary>
    ''' Hides the delete link in each data row of the grid if the user's profile for this company is
    ''' company manager, team leader or consultant, or if the internal plan for the fiscal period is
    ''' finished. It works only on the rows the grid holds now, so it must run after each DataBind.
    ''' </summary>
    Sub ValidarPermisosSoloLecturaInternas()
        Dim daoEstadosInternas As audDaoEstadosPlaneacion
        Dim dsEstadosInternas As System.Data.DataSet
        Dim dao As DaoUsuario = New DaoUsuario()
        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim dtPerfilUsuario As System.Data.DataSet = dao.PerfilUsuario(datosSesion.IdUsuario, Request("idEmpresa"), 0)
        daoEstadosInternas = New audDaoEstadosPlaneacion()
        dsEstadosInternas = daoEstadosInternas.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        ' With no profile row the user is sent to the no-permission page. Response.Redirect(url)
        ' ends the response, so Rows(0) below is never read on an empty table.
        If dtPerfilUsuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If (dtPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa) Or (dtPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Or _
           (dtPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor) Then
            For Each row As GridViewRow In gvListaCategoria.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    Dim lnkEliminar As LinkButton = DirectCast(row.FindControl("lnkEliminar"), LinkButton)
                    lnkEliminar.Visible = False
                End If
            Next
        End If

        If dsEstadosInternas.Tables(0).Rows.Count > 0 Then
            ' The finished flag is accepted as the number 1 or as the Boolean True, so it works
            ' with either column type.
            If dsEstadosInternas.Tables(0).Rows(0)("terminado") = 1 Or dsEstadosInternas.Tables(0).Rows(0)("terminado") = True Then
                For Each row As GridViewRow In gvListaCategoria.Rows
                    If row.RowType = DataControlRowType.DataRow Then
                        Dim lnkEliminar As LinkButton = DirectCast(row.FindControl("lnkEliminar"), LinkButton)
                        lnkEliminar.Visible = False
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same checks as the internal version, but it reads the external plan state for the fiscal
    ''' period.
    ''' </summary>
    Sub ValidarPermisosSoloLecturaexternas()
        Dim daoEstadosinternas As audDaoEstadosPlaneacion
        Dim dsEstadosInternas As System.Data.DataSet
        Dim dao As DaoUsuario = New DaoUsuario()
        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim dtPerfilUsuario As System.Data.DataSet = dao.PerfilUsuario(datosSesion.IdUsuario, Request("idEmpresa"), 0)
        daoEstadosinternas = New audDaoEstadosPlaneacion()
        dsEstadosInternas = daoEstadosinternas.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        If dtPerfilUsuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If (dtPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa) Or (dtPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Or _
           (dtPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor) Then
            For Each row As GridViewRow In gvListaCategoria.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    Dim lnkEliminar As LinkButton = DirectCast(row.FindControl("lnkEliminar"), LinkButton)
                    lnkEliminar.Visible = False
                End If
            Next
        End If

        If dsEstadosInternas.Tables(0).Rows.Count > 0 Then
            ' Here the finished flag is compared only with 1, unlike the internal check, which
            ' also accepts True.
            If dsEstadosInternas.Tables(0).Rows(0)("terminado") = 1 Then
                For Each row As GridViewRow In gvListaCategoria.Rows
                    If row.RowType = DataControlRowType.DataRow Then
                        Dim lnkEliminar As LinkButton = DirectCast(row.FindControl("lnkEliminar"), LinkButton)
                        lnkEliminar.Visible = False
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Binds every category of the company to the grid. If there are none, it hides the grid and
    ''' shows the localized lblNoExiste text instead.
    ''' </summary>
    Private Sub LlenarDatosCategorias(ByVal idEmpresa As Integer)

        Dim manejadorCategorias As IaudConfiguracionElementoSGR
        manejadorCategorias = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
        Dim dsCategorias As DsCategoriaRiesgo
        dsCategorias = manejadorCategorias.ConsultarCategorias(idEmpresa)
        If dsCategorias.Tables(0).Rows.Count > 0 Then
            gvListaCategoria.DataSource = dsCategorias
            gvListaCategoria.DataBind()
            gvListaCategoria.Visible = True
            lblNoCategoria.Visible = False
        Else
            gvListaCategoria.Visible = False
            lblNoCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoCategoria.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Shows the company name from row 0 of the company table, so it expects CargarEmpresa to
    ''' return the company.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)
        Dim manejadorEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = manejadorEmpresa.CargarEmpresa(codigoEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' CommandArgument holds the category id for every command. Commands with any other name do
    ''' nothing. Business-logic errors from these calls are shown in ucErroresLN and do not break
    ''' the page.
    ''' </summary>
    Protected Sub gvListaCategoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCategoria.RowCommand
        Dim idCategoria As Integer
        Dim datosSesion As Sesion
        Dim idUsuario As Integer
        ' The session object is read outside the Try, so a missing session fails before the error
        ' control can show anything.
        datosSesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        idUsuario = datosSesion.IdUsuario
        Try
            If e.CommandName = "EDITAR" Then
                idCategoria = CInt(e.CommandArgument)
                Response.Redirect("audEditarCategoria.aspx?idCategoria=" & idCategoria & "&IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idModRiesgo=" & Request("idModRiesgo") & "&idUsuario=" & Request("idUsuario"))
            ElseIf e.CommandName = "ELIMINAR" Then
                Dim manejadorCategorias As IaudConfiguracionElementoSGR
                idCategoria = CInt(e.CommandArgument)
                manejadorCategorias = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
                manejadorCategorias.EliminarCategoria(idCategoria, idUsuario)
                ' After a delete the page redirects to itself instead of rebinding, so the list
                ' reloads without the removed category and the query values stay the same.
                Response.Redirect("audListarCategorias.aspx?IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idModRiesgo=" & Request("idModRiesgo") & "&idUsuario=" & Request("idUsuario"))
            ElseIf e.CommandName = "VER RELACION" Then
                idCategoria = CInt(e.CommandArgument)
                Response.Redirect("audListarRelacionesCategoriaAmenaza.aspx?idCategoria=" & idCategoria & "&IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idModRiesgo=" & Request("idModRiesgo") & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the grid page. If both a search text and a search mode are set, it runs the search
    ''' again so the new page applies to the filtered results. Otherwise it binds the full list. For
    ''' example, a click on page 3 gives NewPageIndex 2, and the next bind shows rows from that
    ''' page.
    ''' </summary>
    Protected Sub gvDatos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCategoria.PageIndexChanging
        Dim manejadorCategorias As IaudConfiguracionElementoSGR
        manejadorCategorias = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
        Dim dsCategorias As DsCategoriaRiesgo
        dsCategorias = manejadorCategorias.ConsultarCategorias(idEmpresa)
        ' PageIndex must be set before binding, or the bind would show the old page.
        gvListaCategoria.PageIndex = e.NewPageIndex
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaCategoria.DataSource = dsCategorias
            gvListaCategoria.DataBind()
        End If

        ' The search path already hides the links, so on that path this second check repeats the
        ' work without changing the result.
        If (Request("moduloplaneacion") = 1) Then
            ValidarPermisosSoloLecturaInternas()
        Else
            ValidarPermisosSoloLecturaexternas()
        End If

    End Sub

    ''' <summary>
    ''' Opens the edit page without idCategoria, so that page starts a new category for this
    ''' company.
    ''' </summary>
    Protected Sub btnAgregarCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCategoria.Click
        Response.Redirect("audEditarCategoria.aspx?IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Searches in the mode chosen in rblCriterio: "codigo" looks up one category id, and
    ''' "descripcion" matches on text. If no mode is selected, the grid is left as it was and only
    ''' the delete-link check runs.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim manejadorCategorias As IaudConfiguracionElementoSGR
        manejadorCategorias = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
        Dim dsCategorias As DsCategoriaRiesgo
        If rblCriterio.SelectedValue = "codigo" Then
            Dim idCategoria As Integer
            ' TryParse keeps non-numeric input from reaching the lookup. For example, "12"
            ' searches for id 12, while "12a" shows the invalid-code label and hides the grid.
            If Integer.TryParse(txtCriterio.Text, idCategoria) Then
                ' Converts the same text again and gets the same value that TryParse already
                ' produced.
                idCategoria = txtCriterio.Text
                dsCategorias = manejadorCategorias.BuscarCategoriaPorIdentificador(idCategoria, idEmpresa)
                If dsCategorias.Tables(0).Rows.Count > 0 Then
                    gvListaCategoria.DataSource = dsCategorias
                    gvListaCategoria.DataBind()
                    gvListaCategoria.Visible = True
                    lblNoCategoria.Visible = False
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaCategoria.Visible = False
                    lblNoCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoCategoria.Visible = True
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaCategoria.Visible = False
                lblNoCategoria.Visible = False
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim descripcion As String
            descripcion = txtCriterio.Text
            ' The description is sent as typed, including an empty string. Only the paging handler
            ' requires the text to be non-empty.
            dsCategorias = manejadorCategorias.BuscarCategoriaPorDescripcion(idEmpresa, descripcion)
            If dsCategorias.Tables(0).Rows.Count > 0 Then
                gvListaCategoria.DataSource = dsCategorias
                gvListaCategoria.DataBind()
                gvListaCategoria.Visible = True
                lblNoCategoria.Visible = False
                lblCodigoNoValido.Visible = False
            Else
                gvListaCategoria.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoCategoria.Visible = True
                lblCodigoNoValido.Visible = False
            End If
        End If

        ' The search may have rebound the grid, so the delete links are hidden again for read-only
        ' profiles and finished plans.
        If (Request("moduloplaneacion") = 1) Then
            ValidarPermisosSoloLecturaInternas()
        Else
            ValidarPermisosSoloLecturaexternas()
        End If

    End Sub


    ''' <summary>
    ''' Opens the risk-category report with the same company, module, period, risk model and user
    ''' values.
    ''' </summary>
    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCargarDatos.Click
        Response.Redirect("~/Reportes/audPlaneacionAuditoria/audReporteCategoriasRiesgo.aspx?IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idModRiesgo=" & Request("idModRiesgo") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
