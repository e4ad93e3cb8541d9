Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Usuario
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


Partial Class ListarOficinas
    Inherits BasePage

    ''' <summary>
    ''' These four fields are reset on every request, so Page_Load copies them back from the hidden
    ''' labels near its end. The labels hold their text in view state, which keeps the values across
    ''' postbacks; a field stays 0 when its label is empty.
    ''' </summary>
    Dim idEstudio As Integer
    Dim idPlanMejoramientoAmenaza As Integer
    Dim idAccionTratamiento As Integer
    Dim configuracionFuncionarios As Integer

    ''' <summary>
    ''' On the first request, query-string values are copied into labels, the menu is built, and the
    ''' area's offices are bound. On every request, including postbacks, the fields are then
    ''' refilled from those labels so the event handlers can read them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control is hidden on each request. Only the catch block in
        ' gvListaOficina_RowCommand makes it visible again.
        Me.ucErroresLN.Visible = False

        If Not IsPostBack Then

            ' Request(...) searches the query string, form, cookies and server variables, and its
            ' keys are case-insensitive. That is why "idEmpresa" and "IdEmpresa" read the same
            ' value here.
            If Not IsNothing(Request("idEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            ' When "modulo" is present, the menu is built with code "0404" and the numeric study
            ' id, and the route uses the incoming "id". The report and load buttons are also
            ' hidden. Without "modulo", the menu uses "0403" with study 0 and a fixed route code.
            If Not IsNothing(Request("modulo")) Then
                Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                master.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
                master.RutaPagina(Request("id"), ruta)
                Me.btnReporte.Visible = False
                Me.btnCargarDatos.Visible = False
            Else
                Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim ruta As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                master.CargarMenu("0403", 8, ruta, 0, CInt(Me.lblIdEmpresa.Text))
                master.RutaPagina("0403020105", ruta)
            End If

            ' LlenarDatosOficinas runs before Permisos (called later in this block), so the grid
            ' rows already exist when Permisos looks for delete links. CargarNombreArea replaces
            ' lblIdEmpresa with the area's own company. Permisos and every redirect then use that
            ' company rather than the query-string value.
            If Not IsNothing(Request("IdArea")) Then
                Me.lblIdArea.Text = Request("IdArea")
                Me.LlenarDatosOficinas(Request("IdArea"))
                Me.CargarNombreArea(CInt(Request("IdArea")))
            End If

            ' Only a non-empty IdEstudio loads the study type. The implicit string-to-Integer
            ' assignment throws if the value is not numeric.
            If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                ObtenerTipoEstudioPorIdEstudio(idEstudio)
            End If
            ' The label is set even when the parameter is absent, leaving "". The redirect
            ' builders treat "" and "0" alike as "no study".
            Me.lblIdEstudio.Text = Request("IdEstudio")

            If Not IsNothing(Request("IdPlanMejoramientoAmenaza")) Then

                idPlanMejoramientoAmenaza = Request("IdPlanMejoramientoAmenaza")

            End If

            If Not IsNothing(Request("IdAccionTratamiento")) Then

                idAccionTratamiento = Request("IdAccionTratamiento")

            End If

            ' These labels become "" when their parameters are missing. RowCommand and
            ' btnAgregarOficina_Click test for "" to pick which EditarOficina URL to build.
            Me.lblIdPlanMejoramientoAmenaza.Text = Request("IdPlanMejoramientoAmenaza")
            Me.lblIdAccionTratamiento.Text = Request("IdAccionTratamiento")

            If Not IsNothing(Request("ConfiguracionFuncionarios")) Then

                configuracionFuncionarios = Request("ConfiguracionFuncionarios")

            End If

            Me.lblConfiguracionFuncionarios.Text = Request("ConfiguracionFuncionarios")

            ' Permisos runs only on the first load here. Handlers that rebind the grid later call
            ' it again, because rebinding recreates the rows and their delete links.
            Me.Permisos()

        End If

        ' The fields are restored from the labels on postbacks as well. For example, lblIdEstudio
        ' "7" sets idEstudio to 7 before any click handler runs.
        If (Me.lblIdEstudio.Text <> "") Then
            idEstudio = lblIdEstudio.Text
        End If

        If (Me.lblIdPlanMejoramientoAmenaza.Text <> "") Then
            idPlanMejoramientoAmenaza = lblIdPlanMejoramientoAmenaza.Text
        End If

        If (Me.lblIdAccionTratamiento.Text <> "") Then
            idAccionTratamiento = lblIdAccionTratamiento.Text
        End If

        If (Me.lblConfiguracionFuncionarios.Text <> "") Then
            configuracionFuncionarios = lblConfiguracionFuncionarios.Text
        End If

    End Sub

    ''' <summary>
    ''' Permisos reads the session user's profile for the company in lblIdEmpresa and uses the first
    ''' row's idPerfil, so at least one profile row is expected. The first profile group loses the
    ''' add button, the load button and the delete links. Consultor keeps the add button but loses
    ''' the other two. Every other profile is left unchanged.
    ''' </summary>
    Private Sub Permisos()


        Dim daoUsuario As New DaoUsuario
        Dim dtPerfilUsuario As DataSet
        dtPerfilUsuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Me.lblIdEmpresa.Text), 0)
        Dim idPerfil = dtPerfilUsuario.Tables(0).Rows(0).Item("idPerfil")

        If idPerfil = Sesion.perfilEnum.Lider_del_equipo Or idPerfil = Sesion.perfilEnum.Gestor_de_empresa Or idPerfil = 17 Or idPerfil = 6 Then

            Me.btnAgregarOficina.Visible = False
            Me.btnCargarDatos.Visible = False

            ' Only the rows of the current grid page exist in Rows. Each row template must contain
            ' a LinkButton named lnkEliminar for this loop to work.
            For Each row As GridViewRow In gvListaOficina.Rows
                Dim lnkEliminar As LinkButton = row.FindControl("lnkEliminar")
                lnkEliminar.Visible = False
            Next

        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then

            Me.btnCargarDatos.Visible = False

            For Each row As GridViewRow In gvListaOficina.Rows
                Dim lnkEliminar As LinkButton = row.FindControl("lnkEliminar")
                lnkEliminar.Visible = False
            Next

        End If
    End Sub

    ''' <summary>
    ''' Loads every office of the area into the grid. With no rows, the grid is hidden and the
    ''' localized "lblNoOficina" text is shown instead. The early return skips the binding entirely.
    ''' </summary>
    Private Sub LlenarDatosOficinas(ByVal idArea As Integer)

        Dim interfazEmpresa As IConfiguracionEmpresa
        interfazEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsOficina As DsOficina
        dsOficina = interfazEmpresa.ConsultarOficinas(idArea)

        If dsOficina.Tables(0).Rows.Count <= 0 Then
            Me.gvListaOficina.Visible = False
            Me.lblNoOficina.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoOficina"))
            Me.lblNoOficina.Visible = True
            Return
        End If

        Me.gvListaOficina.DataSource = dsOficina
        Me.gvListaOficina.DataBind()
        Me.gvListaOficina.Visible = True
        Me.lblNoOficina.Visible = False

    End Sub

    ''' <summary>
    ''' Reads the first row of the area's data. It shows the name with a ":  " prefix and stores the
    ''' area's company id in lblIdEmpresa. It then loads that company's name, so the area must
    ''' exist.
    ''' </summary>
    Private Sub CargarNombreArea(ByVal IdArea As Integer)

        Dim interfazEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsAreaOrganizacional As DsAreaOrganizacional = interfazEmpresa.CargarAreaOrganizacional(IdArea)

        lblNombreArea.Text = ":  " & dsAreaOrganizacional.TblAreaOrganizacional(0).nombreArea
        Me.lblIdEmpresa.Text = CStr(dsAreaOrganizacional.TblAreaOrganizacional(0).idEmpresa)

        ' The label text is converted implicitly to the Integer parameter of CargarNombreEmpresa.
        Me.CargarNombreEmpresa(Me.lblIdEmpresa.Text)

    End Sub

    ''' <summary>
    ''' Shows the name from the first company row, so the company id must match an existing company.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)

        Dim interfazEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = interfazEmpresa.CargarEmpresa(idEmpresa)

        Me.lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Response.Redirect(url) ends the response by raising ThreadAbortException. The first matching
    ''' redirect therefore wins, and the checks below it never run. The catch handles only
    ''' ExceptionLogicaNegocio, so the redirect's exception passes through it.
    ''' </summary>
    Protected Sub gvListaOficina_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaOficina.RowCommand
        Try

            Dim idOficina As Integer

            If e.CommandName = "EDITAR" Then

                idOficina = e.CommandArgument

                ' A study id wins first. For example, lblIdEstudio "5" leads to EditarOficina with
                ' IdEstudio=5. With lblIdEstudio "0" and lblIdPlanMejoramientoAmenaza "12", the
                ' plan branch below is taken instead.
                If (lblIdEstudio.Text <> "") AndAlso (lblIdEstudio.Text <> "0") Then

                    If Not IsNothing(Request("modulo")) Then

                        ' Adding "&modulo=AR&id=" keeps the module context, so the target page
                        ' builds the "0404"-style menu the same way this page does.
                        Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text + "&IdEstudio=" & idEstudio & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

                    Else

                        Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text + "&IdEstudio=" & idEstudio & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

                    End If

                End If

                If (lblIdPlanMejoramientoAmenaza.Text <> "") Then

                    If Not IsNothing(Request("modulo")) Then

                        Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAccionTratamiento.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

                    Else
                        Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAccionTratamiento.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))

                    End If

                End If

                If (lblConfiguracionFuncionarios.Text <> "") Then
                    If Not IsNothing(Request("modulo")) Then

                        Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

                    Else

                        Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))

                    End If
                End If

                ' This is the fallback when no study, plan or configuration label is set. It
                ' passes only the area, the company, the idEstudio field (0 when absent) and the
                ' user.
                If Not IsNothing(Request("modulo")) Then
                    Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))
                    Return
                End If

                Response.Redirect("EditarOficina.aspx?IdOficina=" & idOficina & "&IdArea=" & Me.lblIdArea.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))
                Return

            End If

            ' The profile check is repeated on the server before deleting. Profiles that Permisos
            ' hides the link from, including Consultor, return here with no deletion and no
            ' redirect.
            If e.CommandName = "ELIMINAR" Then

                idOficina = e.CommandArgument

                Dim interfazEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
                Dim daoUsuario As New DaoUsuario
                Dim idPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Me.lblIdEmpresa.Text), 0).Tables(0).Rows(0).Item("idPerfil")
                If idPerfil = Sesion.perfilEnum.Lider_del_equipo Or idPerfil = Sesion.perfilEnum.Gestor_de_empresa Or idPerfil = 17 Or idPerfil = 6 Or idPerfil = Sesion.perfilEnum.Consultor Then Return

                ' After deleting, each branch redirects back to this page with the same context
                ' parameters. The list then reloads through a fresh first request, with the same
                ' branch order as EDITAR.
                interfazEmpresa.EliminarOficina(idOficina)

                If ((lblIdEstudio.Text <> "") AndAlso (lblIdEstudio.Text <> "0")) Then

                    If Not IsNothing(Request("modulo")) Then
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & idEstudio & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))
                    Else
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & idEstudio & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

                    End If
                End If

                If (lblIdPlanMejoramientoAmenaza.Text <> "") Then
                    If Not IsNothing(Request("modulo")) Then
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAccionTratamiento.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))
                    Else
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAccionTratamiento.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))
                    End If

                End If

                If (lblConfiguracionFuncionarios.Text <> "") Then
                    If Not IsNothing(Request("modulo")) Then
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))
                    Else
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If

                ' The final fallback omits idEstudio. Only the area, company and user, plus the
                ' module context, reach the reloaded list.
                If Not IsNothing(Request("modulo")) Then
                    Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))
                Else
                    Response.Redirect("ListarOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                End If

            End If

        Catch ex As ExceptionLogicaNegocio

            ' Errors from the business layer are shown in the error control instead of
            ' propagating. The page stays as it was.
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)

        End Try

    End Sub

    ''' <summary>
    ''' The full office list is queried before the branch, even when the search path is taken. If
    ''' both a criterion text and a criterion type are set, the search is re-run so paging moves
    ''' through the filtered results. Otherwise the full list is rebound.
    ''' </summary>
    Protected Sub gvListaOficina_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaOficina.PageIndexChanging

        Dim interfazEmpresa As IConfiguracionEmpresa
        interfazEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsOficina As DsOficina
        dsOficina = interfazEmpresa.ConsultarOficinas(CInt(Me.lblIdArea.Text))


        ' The new page index must be set before binding, or the grid would render the old page.
        Me.gvListaOficina.PageIndex = e.NewPageIndex
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            Me.gvListaOficina.DataSource = dsOficina
            Me.gvListaOficina.DataBind()
            ' Rebinding recreates the rows with visible delete links, so the permission rules must
            ' be applied again.
            Me.Permisos()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same branch order as the EDITAR command but omits IdOficina. EditarOficina
    ''' therefore receives only the area and context values.
    ''' </summary>
    Protected Sub btnAgregarOficina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarOficina.Click

        If (lblIdEstudio.Text <> "") AndAlso (lblIdEstudio.Text <> "0") Then

            If Not IsNothing(Request("modulo")) Then

                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & idEstudio & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

            Else

                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & idEstudio & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

            End If
        End If

        If (lblIdPlanMejoramientoAmenaza.Text <> "") Then

            If Not IsNothing(Request("modulo")) Then

                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAccionTratamiento.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

            Else

                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAccionTratamiento.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))

            End If
        End If

        If (lblConfiguracionFuncionarios.Text <> "") Then

            If Not IsNothing(Request("modulo")) Then

                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

            Else

                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text + "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))

            End If
        End If

        If Not IsNothing(Request("modulo")) Then

            Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" + Request("id"))

        Else

            Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))

        End If

    End Sub

    ''' <summary>
    ''' Searches within the area in lblIdArea, either by numeric code or by name. If no criterion
    ''' type is selected, neither branch runs and only Permisos is applied.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click

        Dim interfazEmpresa As IConfiguracionEmpresa
        interfazEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsOficina As DsOficina

        If (Me.rblCriterio.SelectedValue = "codigo") Then

            Dim idOficina As Integer
            Dim codigo As String = Me.txtCriterio.Text

            ' The text must parse as a 32-bit integer. For example, "42" searches by identifier
            ' 42, while "4a" or "99999999999" show the invalid-code message and hide the grid.
            ' TryParse already stores the number, and CInt produces the same value again.
            If (Int32.TryParse(codigo, idOficina)) Then
                idOficina = CInt(codigo)
                dsOficina = interfazEmpresa.BuscarOficinaPorIdentificador(idOficina, Me.lblIdArea.Text)

                ' An empty result by code shows "lblNoOficina" and returns before Permisos, since
                ' there are no rows to adjust.
                If (dsOficina.Tables(0).Rows.Count <= 0) Then
                    Me.gvListaOficina.Visible = False
                    Me.lblNoOficina.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoOficina"))
                    Me.lblNoOficina.Visible = True

                    Return
                End If

                Me.gvListaOficina.DataSource = dsOficina
                Me.gvListaOficina.DataBind()
                Me.gvListaOficina.Visible = True
                Me.lblNoOficina.Visible = False
                Me.lblCodigoNoValido.Visible = False
            Else

                ' The result label is hidden too, so only the invalid-code message remains
                ' visible.
                Me.lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                Me.lblCodigoNoValido.Visible = True

                Me.gvListaOficina.Visible = False
                Me.lblNoOficina.Visible = False
            End If

        ElseIf (Me.rblCriterio.SelectedValue = "nombre") Then

            Dim nombre As String = Me.txtCriterio.Text
            ' A name search with no match shows "lblNoExiste", a different message from the code
            ' search. It also hides any earlier invalid-code message.
            dsOficina = interfazEmpresa.BuscarOficinaPorNombre(nombre, Me.lblIdArea.Text)

            If (dsOficina.Tables(0).Rows.Count <= 0) Then
                Me.gvListaOficina.Visible = False
                Me.lblCodigoNoValido.Visible = False
                Me.lblNoOficina.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                Me.lblNoOficina.Visible = True

                Return
            End If

            Me.gvListaOficina.DataSource = dsOficina
            Me.gvListaOficina.DataBind()
            Me.gvListaOficina.Visible = True
            Me.lblNoOficina.Visible = False
            Me.lblCodigoNoValido.Visible = False
        End If

        ' Reached after a successful bind, after an invalid code, or when no criterion is
        ' selected. In each case the permission rules are reapplied to whatever rows the grid
        ' holds.
        Me.Permisos()

    End Sub

    ''' <summary>
    ''' The report link carries the idEstudio field, which is 0 when no study was given.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        Response.Redirect("~/Reportes/ConfiguracionEmpresa/ReporteOficinas.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))

    End Sub

    ''' <summary>
    ''' Uses the raw query-string values rather than the labels. The company id is therefore the one
    ''' in the URL, not the one CargarNombreArea took from the area.
    ''' </summary>
    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCargarDatos.Click

        Response.Redirect("CargarDatos.aspx?Tabla=Oficina&IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" + Request("idEstudio") & "&idUsuario=" + Request("idUsuario"))

    End Sub

    ''' <summary>
    ''' Loads the study and copies the first row's idTipoEstudio into lblIdTipoEstudio, so the study
    ''' must exist.
    ''' </summary>
    Private Sub ObtenerTipoEstudioPorIdEstudio(ByVal idEstudio As Integer)

        Dim interfazSGR As ISistemaGestionRiesgosEtapaUno
        interfazSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio = interfazSGR.CargarEstudio(idEstudio)

        Me.lblIdTipoEstudio.Text = dsEstudio.TblEstudio(0).idTipoEstudio

    End Sub

End Class
