Imports Com.Alvozo.ConfiguracionEmpresa
Imports Com.Alvozo.ConfiguracionEmpresa.Cargo
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Seguridad
Imports Com.Alvozo.AccesoDatosImpl.Seguridad

Public Class ListarCargos
    Inherits BasePage

#Region "Variables"

    Dim idPlanMejoramientoAmenaza As Integer
    Dim idAccionTratamiento As Integer
    Dim configuracionFuncionarios As Integer

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Evento que se ejecuta automaticamente al cargar la pagina
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hides the business-error control at the start of every request, so an error shown by an
        ' earlier postback does not stay on screen once the control's visibility is restored from
        ' view state.
        ucErroresLN.Visible = False
        ' Everything in this block runs only on the first GET, including the redirects this page
        ' makes to itself after a delete; postbacks rely on view state for the grid, labels and
        ' button states set here.
        If Not IsPostBack Then

            ' The company id is copied into lblIdEmpresa so later postbacks can read it from the
            ' label instead of the query string. The grid is bound before the menu branches run,
            ' which the row loop below depends on. The value must be integer text, because CType
            ' throws on anything else.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                LlenarDatosCargos(CType(Request("IdEmpresa"), Integer))
                CargarNombreEmpresa(CType(Request("IdEmpresa"), Integer))
            End If
            ' The menu and breadcrumb depend on the calling context. "PI" selects the
            ' annual-planning menu keyed by PeriodoFiscal. Any other modulo value selects the
            ' study menu keyed by idEstudio. With no modulo at all, the company-configuration menu
            ' is used.
            If (Not IsNothing(Request("modulo"))) Then
                If Request("modulo") = "PI" Then
                    Dim menuMaster As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    ' This query string is handed to the master page, presumably to build menu
                    ' links, so it carries the planning context (company, moduloplaneacion=1,
                    ' fiscal period, user).
                    Dim linkArgumento As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=" & "1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                    menuMaster.CargarMenuPlaneacionAnualInternas("040202", 8, linkArgumento, CType(Request("PeriodoFiscal"), Integer), CType(Request("IdEmpresa"), Integer))
                    menuMaster.RutaPagina("0402020302", linkArgumento)
                    Me.btnReporte.Visible = False
                    Me.btnCargarDatos.Visible = False
                Else
                    Dim menuMaster As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    Dim linkArgumento As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                    menuMaster.CargarMenu("0404", 8, linkArgumento, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
                    menuMaster.RutaPagina(Request("id"), linkArgumento)
                    Me.btnReporte.Visible = False
                    Me.btnCargarDatos.Visible = False
                    ' Removes the per-row delete link in the study context. This only reaches rows
                    ' already bound by LlenarDatosCargos above, which is why the grid is filled
                    ' first.
                    For Each item As GridViewRow In gvListaCargo.Rows
                        Dim lnkEliminar As LinkButton = item.FindControl("lnkEliminar")
                        lnkEliminar.Visible = False
                    Next
                End If
            Else
                ' Uses the label rather than Request("IdEmpresa"), so when no IdEmpresa was
                ' supplied the label is still empty and that empty text is what reaches the menu.
                Dim menuMaster As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim linkArgumento As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                menuMaster.CargarMenu("0403", 8, linkArgumento, 0, lblIdEmpresa.Text)
                menuMaster.RutaPagina("0403020106", linkArgumento)

            End If

            ' The load-data button is shown only outside any module. Even then it mirrors the add
            ' button's visibility as it stands before Permisos runs.
            If Not IsNothing(Request("modulo")) Then
                Me.btnCargarDatos.Visible = False
            Else
                Me.btnCargarDatos.Visible = Me.btnAgregarCargo.Visible
            End If
            ' PLAN DE MEJORAMIENTO
            If (Not IsNothing(Request("IdPlanMejoramientoAmenaza"))) Then
                idPlanMejoramientoAmenaza = CType(Request("IdPlanMejoramientoAmenaza"), Integer)
                lblIdPlanMejoramientoAmenaza.Text = idPlanMejoramientoAmenaza
            End If
            'FIN

            ' PLAN DE MEJORAMIENTO
            If (Not IsNothing(Request("IdAccionTratamiento"))) Then
                idAccionTratamiento = CType(Request("IdAccionTratamiento"), Integer)
                lblIdAcciontratamiento.Text = idAccionTratamiento
            End If
            'FIN

            If (Not IsNothing(Request("ConfiguracionFuncionarios"))) Then
                configuracionFuncionarios = CType(Request("ConfiguracionFuncionarios"), Integer)
                lblConfiguracionFuncionarios.Text = configuracionFuncionarios
            End If
            ' Permission rules are applied last, after the grid is bound and the menu-driven
            ' button states are set, so they can override both.
            Me.Permisos()
        End If

        ' PLAN DE MEJORAMIENTO
        If Me.lblIdPlanMejoramientoAmenaza.Text <> "" Then
            Me.idPlanMejoramientoAmenaza = CType(Me.lblIdPlanMejoramientoAmenaza.Text, Integer)
        End If

        If Me.lblIdAcciontratamiento.Text <> "" Then
            Me.idAccionTratamiento = CType(Me.lblIdAcciontratamiento.Text, Integer)
        End If
        'FIN
        If Me.lblConfiguracionFuncionarios.Text <> "" Then
            Me.configuracionFuncionarios = CType(Me.lblConfiguracionFuncionarios.Text, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Metodo utilizado para validar los permisos de accesos a pantallas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Permisos()
        ' Looks up the current user's profile for this company. The user id comes from the session
        ' object and the company id from lblIdEmpresa, so that label must already hold integer
        ' text.
        Dim Dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

        Dim dt As System.Data.DataSet
        Dim PerfilUsuario As Object
        dt = Dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(Me.lblIdEmpresa.Text, Integer), 0)

        ' Only the idPerfil column of the first row of the first table is read. Its value stays an
        ' Object, so the comparisons below use late-bound equality.
        PerfilUsuario = dt.Tables(0).Rows(0).Item("idPerfil")

        ' For these four profiles the add and load buttons stay visible but are disabled, and
        ' every delete link on the currently bound rows is hidden. Because rebinding recreates the
        ' rows with their links visible, callers run this again after each DataBind.
        If ((PerfilUsuario = Sesion.perfilEnum.Lider_del_equipo) OrElse (PerfilUsuario = Sesion.perfilEnum.Gestor_de_empresa) OrElse (PerfilUsuario = 6) OrElse (PerfilUsuario = 17)) Then
            Me.btnCargarDatos.Enabled = False
            Me.btnAgregarCargo.Enabled = False
            For Each item As GridViewRow In Me.gvListaCargo.Rows
                Dim lnkEliminar As LinkButton = item.FindControl("lnkEliminar")
                lnkEliminar.Visible = False
            Next
        ElseIf PerfilUsuario = Sesion.perfilEnum.Consultor Then
            Me.btnCargarDatos.Visible = False
            For Each item As GridViewRow In Me.gvListaCargo.Rows
                Dim lnkEliminar As LinkButton = item.FindControl("lnkEliminar")
                lnkEliminar.Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Metodo para llenar el grid con los datos de los cargos asociados a la empresa
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub LlenarDatosCargos(ByVal idEmpresa As Integer)
        ' Fetches every cargo of the company through the service locator. An empty result hides
        ' the grid and the report button and shows the localized "does not exist" message instead.
        ' A non-empty result binds the whole dataset to the grid.
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsCargo

        ds = servicio.ConsultarCargos(idEmpresa)
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaCargo.Visible = False
            lblNoCargo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoCargo.Visible = True
            btnReporte.Visible = False
        Else
            gvListaCargo.DataSource = ds
            gvListaCargo.DataBind()
            gvListaCargo.Visible = True
            btnReporte.Visible = True
            lblNoCargo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Metodo utilizado para obtener el nombre de la empresa que se esta manejando en el cargue de datos
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        ' Shows the name from the first TblEmpresa row returned for the company id, which assumes
        ' the lookup returns at least one row.
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa

        ds = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = ds.TblEmpresa.Item(0).nombreEmpresa


    End Sub

    ''' <summary>
    ''' Evento causado por el boton de editar y eliminar de cada registro del grid, que permite identificar el id del cargo seleccionado y editarlo o eliminarlo.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaCargo_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaCargo.RowCommand
        ' Holds the id of the cargo being deleted.
        Dim cargoTemporal As Integer
        Try
            ' EDITAR sends the user to EditarCargo with the row's id and forwards whichever
            ' context this page has. Response.Redirect(url) ends the response, so the first
            ' redirect reached is the only one that takes effect. The order is: improvement-plan
            ' context first, then ConfiguracionFuncionarios, then the plain fallback below.
            If (e.CommandName = "EDITAR") Then
                Dim idCargo As Integer

                ' The row command argument carries the cargo id as integer text.
                idCargo = CType(e.CommandArgument, Integer)

                ' The plan context wins over ConfiguracionFuncionarios. For example, with both
                ' labels set to 5 and 9, only IdPlanMejoramientoAmenaza=5 and IdAccionTratamiento
                ' are forwarded and 9 is dropped.
                If Me.lblIdPlanMejoramientoAmenaza.Text <> "" Then
                    idPlanMejoramientoAmenaza = CType(Me.lblIdPlanMejoramientoAmenaza.Text, Integer)
                    If (Not IsNothing(Request("modulo"))) Then
                        ' Inside each context the module decides the extra parameters: "PI" adds
                        ' PeriodoFiscal, any other module adds id and idEstudio, and no module
                        ' adds nothing. This keeps the target page's menu in the same context.
                        If Request("modulo") = "PI" Then
                            Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                        Else
                            Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                        End If
                    Else
                        Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario"))
                    End If
                ElseIf Me.lblConfiguracionFuncionarios.Text <> "" Then
                    If (Not IsNothing(Request("modulo"))) Then
                        If Request("modulo") = "PI" Then
                            Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                        Else
                            Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                        End If
                    Else
                        Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If
                ' Reached only when neither context label is set, because an earlier redirect
                ' would already have ended the response.
                If (Not IsNothing(Request("modulo"))) Then
                    If Request("modulo") = "PI" Then
                        Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                    Else
                        Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    End If
                Else
                    Response.Redirect("EditarCargo.aspx?IdCargo=" & idCargo & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                End If
            ElseIf (e.CommandName = "ELIMINAR") Then

                ' ELIMINAR deletes the cargo first and then redirects back to this page with the
                ' same context parameters. The list is therefore rebuilt by a fresh first load
                ' rather than by rebinding within this postback.
                cargoTemporal = CType(e.CommandArgument, Integer)
                Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

                ' If the service raises ExceptionLogicaNegocio, none of the redirects below run.
                ' The catch block then shows the error and the page stays as it was.
                servicio.EliminarCargo(cargoTemporal)
                ' Same precedence as the edit branch: plan context, then
                ' ConfiguracionFuncionarios, then the plain list URL.
                If Me.lblIdPlanMejoramientoAmenaza.Text <> "" Then
                    idPlanMejoramientoAmenaza = CType(Me.lblIdPlanMejoramientoAmenaza.Text, Integer)
                    If (Not IsNothing(Request("modulo"))) Then
                        If Request("modulo") = "PI" Then
                            Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                        Else
                            Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                        End If
                    Else
                        Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario"))
                    End If

                ElseIf Me.lblConfiguracionFuncionarios.Text <> "" Then
                    If (Not IsNothing(Request("modulo"))) Then
                        If Request("modulo") = "PI" Then
                            Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                        Else
                            Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                        End If
                    Else
                        Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If

                ' Fallback reload when neither context label is set. Passing modulo back keeps the
                ' reloaded page's menu and delete-link rules the same as before the delete.
                If (Not IsNothing(Request("modulo"))) Then
                    If Request("modulo") = "PI" Then
                        Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                    Else
                        Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    End If
                Else
                    Response.Redirect("ListarCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                End If

            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Evento causado por el grid cuando se hace un cambio de pagina. Recarga los datos del grid.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaCargo_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaCargo.PageIndexChanging
        ' Loads the full company list up front, although that list is only bound when no search is
        ' active.
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsCargo As DsCargo
        dsCargo = servicio.ConsultarCargos(CType(lblIdEmpresa.Text, Integer))

        ' The new page index must be set before rebinding so the DataBind, here or inside
        ' btnBuscar_Click, renders the requested page.
        gvListaCargo.PageIndex = e.NewPageIndex
        ' With both a criterion text and a search type chosen, paging goes through the search
        ' again so the pages stay within the filtered results. For example, moving to page 2 of a
        ' "nombre" search rebinds BuscarCargoPorNombre's rows at PageIndex 1.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaCargo.DataSource = dsCargo
            gvListaCargo.DataBind()
        End If
        ' Rebinding recreated the rows, so the permission rules run again, and the study-context
        ' rule from Page_Load hiding delete links is repeated for every non-"PI" module.
        Me.Permisos()
        If Not IsNothing(Request("modulo")) AndAlso Request("modulo") <> "PI" Then
            For Each item As GridViewRow In gvListaCargo.Rows
                Dim lnkEliminar As LinkButton = item.FindControl("lnkEliminar")
                lnkEliminar.Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Boton que permite redireccionar al formulario de ingreso de cargo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAgregarCargo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarCargo.Click

        ' Opens EditarCargo without an IdCargo, using the same three-level precedence as the edit
        ' command: plan context, then ConfiguracionFuncionarios, then plain. Only the first
        ' redirect reached takes effect.
        If Me.lblIdPlanMejoramientoAmenaza.Text <> "" Then
            idPlanMejoramientoAmenaza = CType(Me.lblIdPlanMejoramientoAmenaza.Text, Integer)
            If (Not IsNothing(Request("modulo"))) Then
                If Request("modulo") = "PI" Then
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                Else
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                End If
            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & idPlanMejoramientoAmenaza & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idUsuario=" & Request("idUsuario"))
            End If


        ElseIf Me.lblConfiguracionFuncionarios.Text <> "" Then
            If (Not IsNothing(Request("modulo"))) Then
                If Request("modulo") = "PI" Then
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                Else
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                End If
            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If

        End If
        ' Reached only when neither context label is set. The module decides between forwarding
        ' PeriodoFiscal ("PI"), forwarding id and idEstudio (other modules), or neither.
        If (Not IsNothing(Request("modulo"))) Then
            If Request("modulo") = "PI" Then
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            End If
        Else
            Response.Redirect("EditarCargo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub


    ''' <summary>
    ''' Evento que permite filtrar los criterios de busqueda por identificador(codigo) y nombre, y hace la consulta segun seleccionado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        ' Filters the grid by the radio-list choice. "codigo" searches by numeric id within the
        ' company and "nombre" searches by name text. Any other selection, including none, leaves
        ' the grid as it is.
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsCargo

        If rblCriterio.SelectedValue = "codigo" Then
            Dim idCargo As Integer

            ' The code search needs integer text: "12" searches cargo 12, while "12a" or an empty
            ' box shows the invalid-code message and hides the grid and the no-results label.
            If Integer.TryParse(txtCriterio.Text, idCargo) Then
                idCargo = CType(txtCriterio.Text, Integer)
                ds = servicio.BuscarCargoPorIdentificador(idCargo, CType(lblIdEmpresa.Text, Integer))
                ' An id that parses but matches nothing shows the same localized "does not exist"
                ' message as an empty company list.
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaCargo.Visible = False
                    lblNoCargo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoCargo.Visible = True
                    lblCodigoNoValido.Visible = False
                Else

                    gvListaCargo.DataSource = ds
                    gvListaCargo.DataBind()
                    ' Called right after DataBind because the new rows come back with their delete
                    ' links visible.
                    Me.Permisos()
                    gvListaCargo.Visible = True
                    lblNoCargo.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                'Errores de la validación del formulario
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaCargo.Visible = False
                lblNoCargo.Visible = False
            End If
        ElseIf rblCriterio.SelectedValue = "nombre" Then
            Dim nombreCargo As String

            ' The raw text is passed to the service as is, so how partial or empty names match is
            ' decided there.
            nombreCargo = txtCriterio.Text
            ds = servicio.BuscarCargoPorNombre(nombreCargo, CType(lblIdEmpresa.Text, Integer))
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaCargo.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoCargo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoCargo.Visible = True
                lblCodigoNoValido.Visible = False
            Else
                gvListaCargo.DataSource = ds
                gvListaCargo.DataBind()
                Me.Permisos()
                gvListaCargo.Visible = True
                lblNoCargo.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Boton que permite redireccionar al reporte de cargos asociados a la empresa seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' The report URL carries only the company and user, not the module or plan context.
        Response.Redirect("~/Reportes/ConfiguracionEmpresa/ReporteCargos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Boton que permite redireccionar al formulario de ingreso de formularios excel de actualizacion de matriz
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnCargarDatos_Click(sender As Object, e As EventArgs) Handles btnCargarDatos.Click
        ' Here the company id is read from the query string rather than lblIdEmpresa; the lookup
        ' ignores case, so "idEmpresa" finds "IdEmpresa". The Tabla parameter names the target
        ' table as Cargo.
        Response.Redirect("CargarDatos.aspx?Tabla=Cargo&IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub

#End Region

End Class
