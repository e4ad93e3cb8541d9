Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
''' <summary>
''' Lists a company's organizational areas in a grid and routes edit, view-offices, delete, add,
''' report and bulk-load actions to other pages. Context comes from query values: study, improvement
''' plan with treatment action, or staff configuration. That context is kept in hidden labels so it
''' survives postbacks, and it is passed on in every redirect.
''' </summary>
Public Class ListarAreasOrganizacionales
    Inherits BasePage
    ''' <summary>
    ''' Instance fields are rebuilt on every request because each request creates a new page object,
    ''' so their values are restored from the hidden labels at the end of Page_Load.
    ''' </summary>
    Dim idEstudio As Integer
    Dim idPlanMejoramientoAmenaza As Integer
    Dim idAccionTratamiento As Integer
    Dim configuracionFuncionarios As Integer
    ''' <summary>
    ''' On the first request, the query values are copied into labels, the grid is bound and menus
    ''' are set up; on every request, including postbacks, the fields are reloaded from those
    ''' labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of each request and is shown again only when a
        ' row command catches a business-logic exception.
        ucErroresLN.Visible = False
        If IsPostBack = False Then
            ' Request.Item looks through the query string, the form, cookies and server variables,
            ' so IdEmpresa may come from any of them; it is kept in a label so postbacks still
            ' know the company.
            If Not (IsNothing(Request.Item("IdEmpresa"))) Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")

                ' The label text is converted implicitly to Integer for these calls, so a
                ' non-numeric IdEmpresa raises a conversion error here.
                LlenarDatosAreas(lblIdEmpresa.Text)
                CargarNombreEmpresa(lblIdEmpresa.Text)
            End If

            ' The presence of "modulo" switches the header into the study menu "0404", which
            ' carries the study in the parameters and page path; without it, the "0403" menu is
            ' used with study 0.
            If Not IsNothing(Request.Item("modulo")) Then
                Dim encabezado As EncabezadoAudap
                encabezado = Master

                ' Missing request values concatenate as empty text, so for example idEstudio
                ' absent yields "...&idEstudio=&idUsuario=7".
                Dim param As String = "?idEmpresa=" + Request.Item("IdEmpresa") + "&idEstudio=" + Request.Item("idEstudio") + "&idUsuario=" + Request.Item("idUsuario")
                encabezado.CargarMenu("0404", 8, param, Request.Item("idEstudio"), Request.Item("IdEmpresa"))
                encabezado.RutaPagina(Request.Item("id"), param)
                ' In module mode the bulk-load and report buttons are hidden.
                Me.btnCargarDatos.Visible = False
                Me.btnReporte.Visible = False
            Else
                Dim encabezado As EncabezadoAudap
                encabezado = Master
                ' Outside module mode the company comes from the label, which is set only when
                ' IdEmpresa was present.
                Dim param As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request.Item("idUsuario")
                encabezado.CargarMenu("0403", 8, param, 0, lblIdEmpresa.Text)
                encabezado.RutaPagina("0403020105", param)
            End If

            ' Without a study id, idEstudio keeps its default of 0, so the label below becomes
            ' "0"; later code treats both "" and "0" as having no study.
            If Not String.IsNullOrEmpty(Request.Item("IdEstudio")) Then
                idEstudio = Request.Item("IdEstudio")
                ' The study's type is looked up once here and stored in a hidden label,
                ' lblIdTipoEstudio.
                Me.ObtenerTipoEstudioPorIdEstudio(Request.Item("IdEstudio"))
            End If
            lblIdEstudio.Text = idEstudio

            ' Unlike the study id, these are checked only for Nothing, so a present but
            ' non-numeric or empty value fails the Integer conversion.
            If IsNothing(Request.Item("IdPlanMejoramientoAmenaza")) = False Then
                idPlanMejoramientoAmenaza = Request.Item("IdPlanMejoramientoAmenaza")
                lblIdPlanMejoramientoAmenaza.Text = idPlanMejoramientoAmenaza
            End If

            If IsNothing(Request.Item("IdAccionTratamiento")) = False Then
                idAccionTratamiento = Request.Item("IdAccionTratamiento")
                lblIdAccionTratamiento.Text = idAccionTratamiento
            End If
            If IsNothing(Request.Item("ConfiguracionFuncionarios")) = False Then
                configuracionFuncionarios = Request.Item("ConfiguracionFuncionarios")
                lblConfiguracionFuncionarios.Text = configuracionFuncionarios
            End If

            ' Outside module mode, bulk load is shown only when the add button is visible as set
            ' in the markup.
            If Not IsNothing(Request.Item("modulo")) Then
                Me.btnCargarDatos.Visible = False
                Me.btnReporte.Visible = False
            Else
                Me.btnCargarDatos.Visible = Me.btnAgregarAreaorganizacional.Visible
            End If

            ' Runs after the grid was bound at the company step, so the delete links of the bound
            ' rows exist and can be hidden by profile.
            Permisos()
        End If

        ' These restores run on postbacks too, so event handlers later in the request can rely on
        ' the fields; for example, a label "12" puts idEstudio back to 12.
        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If
        If lblIdPlanMejoramientoAmenaza.Text <> "" Then
            idPlanMejoramientoAmenaza = lblIdPlanMejoramientoAmenaza.Text
        End If
        If lblIdAccionTratamiento.Text <> "" Then
            idAccionTratamiento = lblIdAccionTratamiento.Text
        End If
        If lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = lblConfiguracionFuncionarios.Text
        End If

    End Sub

    ''' <summary>
    ''' Applies profile-based limits to the buttons and to each delete link currently in the grid;
    ''' it must run again after any rebind, because rebinding creates fresh rows with the links
    ''' visible.
    ''' </summary>
    Private Sub Permisos()
        ' obtener los permisos
        Dim dao As New DaoUsuario
        ' The session object is expected to be present; the profile is then read from the database
        ' for this user and the company in the label.
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dsUsuario As DataSet = dao.PerfilUsuario(datosSesion.IdUsuario, lblIdEmpresa.Text, 0)
        Dim row As GridViewRow
        Dim row1 As GridViewRow
        ' Only the first row's idPerfil is used, so an empty result raises an error here.
        Select Case dsUsuario.Tables(0).Rows(0).Item("idPerfil")
            ' For these four profiles, adding and bulk load are disabled and every row's delete
            ' link is hidden.
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17
                Me.btnAgregarAreaorganizacional.Enabled = False
                Me.btnCargarDatos.Enabled = False
                For Each row In gvListaAreaOrganizacional.Rows
                    Dim hplViewDetail As LinkButton
                    hplViewDetail = row.FindControl("lnkEliminar")
                    hplViewDetail.Visible = False
                Next
            ' Consultants may add only when "modulo" is non-empty, and they never see delete
            ' links; any profile not listed keeps the markup defaults.
            Case Sesion.perfilEnum.Consultor
                Me.btnAgregarAreaorganizacional.Enabled = Not String.IsNullOrEmpty(Request.Item("modulo"))
                For Each row1 In gvListaAreaOrganizacional.Rows
                    Dim hplViewDetail As LinkButton
                    hplViewDetail = row1.FindControl("lnkEliminar")

                    hplViewDetail.Visible = False

                Next
        End Select

    End Sub

    ''' <summary>
    ''' Binds all areas of the company, or shows the localized "not found" message in place of the
    ''' grid when there are none.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsAreaOrganizacional = servicio.ConsultarAreas(idEmpresa)

        ' An empty table hides the grid entirely, and the message label takes its place.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaAreaOrganizacional.Visible = False
            lblNoArea.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoArea.Visible = True
        Else
            gvListaAreaOrganizacional.DataSource = ds
            gvListaAreaOrganizacional.DataBind()
            gvListaAreaOrganizacional.Visible = True
            lblNoArea.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the company name taken from the first row of the result, so an unknown company raises
    ''' an error here.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Handles the grid's row buttons, and the command argument carries the area id.
    ''' Response.Redirect ends the response, so inside each command the first matching branch wins:
    ''' study context, then plan, then staff configuration, then the plain fallback.
    ''' </summary>
    Protected Sub gvListaAreaOrganizacional_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAreaOrganizacional.RowCommand
        Dim ano As Integer
        Dim idUsuario As Integer
        ' The session user is read before any branch, because deletion records who removed the
        ' area.
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario
        Try
            If e.CommandName = "EDITAR" Then
                ' For example, a study label of "12" together with a plan label of "5" redirects
                ' with IdEstudio=12 only, because the study branch comes first.
                ano = e.CommandArgument
                If lblIdEstudio.Text <> "" AndAlso lblIdEstudio.Text <> "0" Then
                    ' In module mode each URL also carries "&modulo=AR&id=", so the target page
                    ' keeps the same menu and path.
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                ' This branch is reached only when there is no study, that is when the label is ""
                ' or "0".
                If lblIdPlanMejoramientoAmenaza.Text <> "" Then
                    idPlanMejoramientoAmenaza = lblIdPlanMejoramientoAmenaza.Text
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                If lblConfiguracionFuncionarios.Text <> "" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                ' Fallback when no context label is set: only the area, the company and the user
                ' are passed.
                If Not IsNothing(Request.Item("modulo")) Then
                    Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                Else
                    Response.Redirect("EditarArea.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
                End If

            ElseIf e.CommandName = "VER_OFICINAS" Then
                ' Same branch order as editing, but the target page lists the area's offices.
                ano = e.CommandArgument
                If lblIdEstudio.Text <> "" AndAlso lblIdEstudio.Text <> "0" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                If lblIdPlanMejoramientoAmenaza.Text <> "" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idEstudio= " & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idEstudio= " & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                If lblConfiguracionFuncionarios.Text <> "" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                If Not IsNothing(Request.Item("modulo")) Then
                    ' The fallback passes the study id straight from the request, not from the
                    ' field.
                    Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                Else
                    Response.Redirect("ListarOficinas.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
                End If

            ElseIf e.CommandName = "ELIMINAR" Then
                ' Deletion happens before the redirect, and the redirect back to the list then
                ' reloads the grid with the same context.
                ano = e.CommandArgument
                Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
                ' A business-logic failure here skips the redirect, and the catch shows the errors
                ' on this page instead.
                servicio.EliminarAreaOrganizacional(ano, idUsuario)

                If lblIdEstudio.Text <> "" AndAlso lblIdEstudio.Text <> "0" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("ListarAreasOrganizacionales.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("ListarAreasOrganizacionales.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                If lblIdPlanMejoramientoAmenaza.Text <> "" Then
                    idPlanMejoramientoAmenaza = lblIdPlanMejoramientoAmenaza.Text
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("ListarAreasOrganizacionales.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idusuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("ListarAreasOrganizacionales.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idusuario"))
                    End If
                End If
                If lblConfiguracionFuncionarios.Text <> "" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        ' In the staff configuration branch the deleted area's id is also put on
                        ' the URL.
                        Response.Redirect("ListarAreasOrganizacionales.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                    Else
                        Response.Redirect("ListarAreasOrganizacionales.aspx?IdArea=" & ano & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
                    End If
                End If
                If Not IsNothing(Request.Item("modulo")) Then
                    Response.Redirect("ListarAreasOrganizacionales.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("IdUsuario") & "&modulo=AR&id=" & Request.Item("id"))
                Else
                    Response.Redirect("ListarAreasOrganizacionales.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("IdUsuario"))
                End If
            End If

        Catch en As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(en)
        End Try

    End Sub

    ''' <summary>
    ''' Re-queries with the last search kept in ViewState so that paging keeps the filter; the id
    ''' search takes precedence over the name search, and with no search saved all areas are listed.
    ''' </summary>
    Protected Sub gvListaAreaOrganizacional_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaAreaOrganizacional.PageIndexChanging
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsAreaOrganizacional
        If Not IsNothing(ViewState("idAreaOrganizacional")) Then
            ds = servicio.BuscarAreaPorIdentificador(ViewState("idAreaOrganizacional"), lblIdEmpresa.Text)
        ElseIf Not IsNothing(ViewState("nombreArea")) Then
            ds = servicio.BuscarAreaPorNombre(ViewState("nombreArea"), lblIdEmpresa.Text)
        Else
            ds = servicio.ConsultarAreas(lblIdEmpresa.Text)
        End If
        ' The new page index must be set before DataBind so the grid renders that page.
        gvListaAreaOrganizacional.PageIndex = e.NewPageIndex()
        gvListaAreaOrganizacional.DataSource = ds
        gvListaAreaOrganizacional.DataBind()
        ' Rebinding recreates the rows, so the profile limits are applied again.
        Permisos()
    End Sub

    ''' <summary>
    ''' Opens the area editor without an area id, with the same context order as the row commands:
    ''' study, plan, staff configuration, then the fallback.
    ''' </summary>
    Protected Sub btnAgregarArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarAreaorganizacional.Click
        Dim idEmpresa As Integer
        idEmpresa = Request("IdEmpresa")
        If lblIdEstudio.Text <> "" AndAlso lblIdEstudio.Text <> "0" Then
            If Not IsNothing(Request.Item("modulo")) Then
                Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("IdUsuario") & "&modulo=AR&id=" & Request.Item("id"))
            Else
                Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request.Item("IdUsuario"))
            End If
        End If

        If lblIdPlanMejoramientoAmenaza.Text <> "" Then
            If Not IsNothing(Request.Item("modulo")) Then
                Response.Redirect("EditarArea.aspx?IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idusuario") & "&modulo=AR&id=" & Request.Item("id"))
            Else
                Response.Redirect("EditarArea.aspx?IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idusuario"))
            End If
        End If
        If lblConfiguracionFuncionarios.Text <> "" Then
            If Not IsNothing(Request.Item("modulo")) Then
                Response.Redirect("EditarArea.aspx?ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
            Else
                Response.Redirect("EditarArea.aspx?ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
            End If
        End If
        If Not IsNothing(Request.Item("modulo")) Then
            Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&modulo=AR&id=" & Request.Item("id"))
        Else
            Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
        End If
    End Sub

    ''' <summary>
    ''' For each data row, fills the type text, shows the offices link only when the row has
    ''' offices, and for profile 3 in study context disables the row links.
    ''' </summary>
    Protected Sub gvListaAreaOrganizacional_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAreaOrganizacional.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim hlblInterna As Label
            Dim hlblTipoArea As Label
            hlblInterna = e.Row.FindControl("lblInterna")
            hlblTipoArea = e.Row.FindControl("lblTipoArea")
            ' Hidden labels carry boolean columns as text, so only "True" maps to the localized
            ' internal type; anything else shows as external.
            If hlblInterna.Text = Boolean.TrueString Then
                hlblTipoArea.Text = String.Format(GetLocalResourceObject("lblInterna"))
            Else
                hlblTipoArea.Text = String.Format(GetLocalResourceObject("lblExterna"))
            End If

            Dim hlblTieneOficinas As Label
            Dim hplViewDetail2 As LinkButton
            hplViewDetail2 = e.Row.FindControl("lnkVerOficinas")
            hlblTieneOficinas = e.Row.FindControl("lblTieneOficinas")
            ' The offices link is made visible only here; when the value is not "True" it keeps
            ' its markup setting.
            If hlblTieneOficinas.Text = Boolean.TrueString Then
                hplViewDetail2.Visible = True
            End If

            Dim hplViewDetail As LinkButton
            hplViewDetail = e.Row.FindControl("lnkEliminar")
            Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
            ' The profile comes from the session object here, not from the database as in
            ' Permisos.
            If datosSesion.IdPerfil = 3 Then
                If (lblIdEstudio.Text <> "" AndAlso lblIdEstudio.Text <> "0") Then
                    hplViewDetail.Enabled = False
                    ' Clearing OnClientClick stops the client-side script from running on a
                    ' disabled link.
                    hplViewDetail.OnClientClick = ""
                    hplViewDetail2.Enabled = False
                    hplViewDetail2.OnClientClick = ""
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Searches by code or by name, stores the criterion in ViewState for paging, and clears the
    ''' other criterion so that only one is ever active.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsAreaOrganizacional

        If rblCriterio.SelectedValue = "codigo" Then
            Dim idAreaOrganizacional As Integer
            Dim result As Boolean
            ' For example, "15" parses to 15 and runs the id search, while "15a" fails and shows
            ' the invalid-code message, leaving the grid as it was.
            result = Integer.TryParse(txtCriterio.Text, idAreaOrganizacional)
            If result = True Then
                idAreaOrganizacional = txtCriterio.Text
                ds = servicio.BuscarAreaPorIdentificador(idAreaOrganizacional, lblIdEmpresa.Text)
                ' Saved so that PageIndexChanging can repeat this search when the user changes
                ' page.
                ViewState("idAreaOrganizacional") = idAreaOrganizacional
                ViewState("nombreArea") = Nothing
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaAreaOrganizacional.Visible = False
                    lblNoArea.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoArea.Visible = True
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaAreaOrganizacional.DataSource = ds
                    gvListaAreaOrganizacional.DataBind()
                    gvListaAreaOrganizacional.Visible = True
                    lblNoArea.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                lblNoArea.Visible = False
            End If

        ElseIf rblCriterio.SelectedValue = "nombre" Then
            ' The name text is passed as typed, and an empty box still runs the search.
            Dim nombreArea As String = txtCriterio.Text
            ds = servicio.BuscarAreaPorNombre(nombreArea, lblIdEmpresa.Text)
            ViewState("nombreArea") = nombreArea
            ViewState("idAreaOrganizacional") = Nothing
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaAreaOrganizacional.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoArea.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoArea.Visible = True
                lblCodigoNoValido.Visible = False
            Else
                gvListaAreaOrganizacional.DataSource = ds
                gvListaAreaOrganizacional.DataBind()
                gvListaAreaOrganizacional.Visible = True
                lblNoArea.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
        ' Runs even when the code was invalid or nothing was bound, and it reapplies the profile
        ' limits to whatever rows the grid now holds.
        Permisos()
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' The report receives only the company and the user, with no study or plan context.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteAreasOrganizacionales.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub

    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCargarDatos.Click
        ' The bulk-load page is told which table to load, AreaOrganizacional, along with the
        ' company and the user.
        Response.Redirect("CargarDatos.aspx?Tabla=AreaOrganizacional&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub

    Private Sub ObtenerTipoEstudioPorIdEstudio(ByVal idEstudio As Integer)
        '***************************************************************************
        'Proposito: Obtiene el tipo de estudio a partir del identificador del estudio
        '***************************************************************************

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' Takes the type from the first row of the result, so an unknown study raises an error
        ' here.
        Dim dsResultado As DsEstudio = servicio.CargarEstudio(idEstudio)
        lblIdTipoEstudio.Text = dsResultado.TblEstudio(0).idTipoEstudio
    End Sub
End Class
