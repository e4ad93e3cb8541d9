Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes.Log
Imports System.Web.UI.WebControls
Imports Com.Alvozo.ReglasNegocio
Imports Com.Alvozo.LogicaNegocio.Seguridad
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionCumplimiento
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data

Public Class ListarFrecuenciaEjecucionControl
    Inherits BasePage

    ''' <summary>
    ''' These integers do not survive between requests, so Page_Load refills the study-threat and
    ''' study-scenario ids from their labels on every request before the grid and button handlers
    ''' read them.
    ''' </summary>
    Dim idEstudioAmenaza, idEstudioEscenario, idFrecuenciaAplicacion As Integer


    ''' <summary>
    ''' All the query-string reading, data binding and menu setup runs only on the first GET.
    ''' Postbacks rely on the labels' view state to keep the company and study ids.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            If (Not IsNothing(Request("IdEmpresa"))) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If (Not IsNothing(Request("IdEstudioAmenaza"))) Then
                lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")
                lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
                ' This must run before CargarNombreEmpresa and LlenarFrecuenciasDeAplicacion,
                ' because both read lblIdEmpresa.Text, which this call sets. The label text is
                ' converted implicitly to Int32.
                ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(lblIdEstudioAmenaza.Text)
            End If

            CargarNombreEmpresa(lblIdEmpresa.Text)
            ' The grid is bound here so that the loops below and Permisos find rows whose delete
            ' links they can hide. Hiding done before binding would be lost when the rows are
            ' created.
            LlenarFrecuenciasDeAplicacion(lblIdEmpresa.Text) 'idempresa

            ' With a "modulo" parameter the page is opened from a study. The menu gets code "0404"
            ' and the study id, the breadcrumb comes from the "id" parameter, and delete links are
            ' hidden for every profile.
            If Not IsNothing(Request("modulo")) Then
                'Se consulta la ruta
                Dim EncArch As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim ModuloClick As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
                EncArch.CargarMenu("0404", 8, ModuloClick, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
                EncArch.RutaPagina(Request("id"), ModuloClick)

                ' Se esconden los botones de eliminar

                For Each gvRow As GridViewRow In gvListaFrecuenciaAplicacion.Rows
                    Dim btn_eliminar As LinkButton = CType(gvRow.FindControl("lnkEliminar"), LinkButton)
                    btn_eliminar.Visible = False
                Next
            Else
                ' Without "modulo" the page is in company configuration. The menu uses code "0403"
                ' with study id 0, and the breadcrumb uses the fixed code "0403020209".
                Dim EncArch As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim ModuloClick As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
                EncArch.CargarMenu("0403", 8, ModuloClick, 0, CType(Request("idEmpresa"), Integer))
                EncArch.RutaPagina("0403020209", ModuloClick)

                'Se consulta la ruta
            End If

            'Se evalua los permisos del perfil para la configuración
            Permisos()
        End If

        ' Runs on postbacks too, so RowCommand and btnAgregar_Click, which fire after Load, see
        ' the ids. An empty label leaves the field at 0.
        If Not lblIdEstudioEscenario.Text = "" Then
            idEstudioEscenario = lblIdEstudioEscenario.Text
        End If

        If Not lblIdEstudioAmenaza.Text = "" Then
            idEstudioAmenaza = lblIdEstudioAmenaza.Text
        End If
    End Sub

    ''' <summary>
    ''' Metodo que carga los permisos de perfil establecidos de acuerdo al rol asignado.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Permisos()
        ' Only the first row of the first table is read. The profile lookup passes the session
        ' user, the company from the label, and 0 as the third argument.
        Dim dao As New DaoUsuario
        Dim ds As DataSet = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(lblIdEmpresa.Text, Integer), 0)
        Dim idrol As Object = ds.Tables(0).Rows(0)("idPerfil")

        '6 Gerente Estratégico
        '14 Ejecutor Sistemas
        '17 Documentador con Analisis de Riesgo
        '18 Documentador sin Analisis de Riesgo
        If idrol = Sesion.perfilEnum.Lider_del_equipo OrElse idrol = Sesion.perfilEnum.Gestor_de_empresa OrElse idrol = 6 OrElse idrol = 17 Then

            Me.btnAgregar.Enabled = False

            'Se esconden los botones de eliminar
            For Each gvRow As GridViewRow In gvListaFrecuenciaAplicacion.Rows
                Dim btn_eliminar As LinkButton = CType(gvRow.FindControl("lnkEliminar"), LinkButton)
                btn_eliminar.Visible = False
            Next

        ElseIf idrol = Sesion.perfilEnum.Consultor Then  'Consultor
            ' A consultant may add only inside a study context. For example, with modulo=AR the
            ' button is enabled; without the parameter, or with an empty value, it is disabled.
            ' Delete links are hidden either way.
            btnAgregar.Enabled = Not String.IsNullOrEmpty(Request("modulo"))

            For Each gvRow As GridViewRow In gvListaFrecuenciaAplicacion.Rows
                Dim btn_eliminar As LinkButton = CType(gvRow.FindControl("lnkEliminar"), LinkButton)
                btn_eliminar.Visible = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' The study threat's company is written into lblIdEmpresa as a side effect and also returned
    ''' as that label's text. Only the first row of TblEstudioAmenaza is used.
    ''' </summary>
    Public Function ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(ByVal IdEstudioAmenaza As Int32)
        Dim ISistemaGestionRiesgosEtapaDos As ISistemaGestionRiesgosEtapaDos = _
           CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), _
                ISistemaGestionRiesgosEtapaDos)

        Dim runtimeDsEstudioAmenaza As DsEstudioAmenaza

        runtimeDsEstudioAmenaza = ISistemaGestionRiesgosEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza(IdEstudioAmenaza)
        lblIdEmpresa.Text = runtimeDsEstudioAmenaza.TblEstudioAmenaza(0).idEmpresa

        Return lblIdEmpresa.Text
    End Function

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa = _
            CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), _
                IConfiguracionEmpresa)

        Dim ds As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)

        ' Shows the name from the first row of the company table returned for the id.
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Gets the company's application frequencies from the configuration service and shows either
    ''' the grid or a "not found" message from the Idioma global resources.
    ''' </summary>
    Protected Sub LlenarFrecuenciasDeAplicacion(ByVal idEmpresa As Int32)
        Dim ConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), _
                                         IConfiguracionElementoSGR)

        Dim runtimeDsFrecuenciaAplicacionControl As DsFrecuenciaAplicacionControl
        runtimeDsFrecuenciaAplicacionControl = ConfiguracionElementoSGR.ConsultarFrecuenciaAplicacionControlPorEmpresaParaConfiguracion(idEmpresa)

        Me.gvListaFrecuenciaAplicacion.DataSource = runtimeDsFrecuenciaAplicacionControl
        Me.gvListaFrecuenciaAplicacion.DataBind()
        ' With zero rows the grid is hidden and lblNoExiste is shown. With one or more rows the
        ' grid is bound again and made visible, and the message is hidden.
        If runtimeDsFrecuenciaAplicacionControl.Tables(0).Rows.Count <= 0 Then
            Me.gvListaFrecuenciaAplicacion.Visible = False
            Me.lblExisteFrecuenciaAplicacion.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblExisteFrecuenciaAplicacion.Visible = True
        Else
            Me.gvListaFrecuenciaAplicacion.DataSource = runtimeDsFrecuenciaAplicacionControl

            Me.gvListaFrecuenciaAplicacion.DataBind()
            Me.gvListaFrecuenciaAplicacion.Visible = True
            Me.lblExisteFrecuenciaAplicacion.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' CommandArgument carries the frequency id of the clicked row. EDITAR opens the edit page for
    ''' that id, and ELIMINAR deletes it and reloads this list.
    ''' </summary>
    Protected Sub gvListaFrecuenciaAplicacion_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFrecuenciaAplicacion.RowCommand

        Try
            If e.CommandName = "EDITAR" Then
                ' Response.Redirect ends the response, so when a study threat is loaded, only this
                ' study-level redirect runs and the company-level one below is not reached.
                If lblIdEstudioAmenaza.Text <> "" Then
                    If (Not IsNothing(Request("modulo"))) Then
                        ' With "modulo" the navigation parameters id, idEmpresa and idEstudio are
                        ' forwarded, and modulo is fixed to AR so the next page keeps the study
                        ' context.
                        Response.Redirect("EditarFrecuenciaEjecucionControl.aspx?IdFrecuenciaAplicacion=" & e.CommandArgument & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idEmpresa=" & Request("idEmpresa") & "&modulo=AR" & "&idEstudio=" & Request("idEstudio"))
                    Else
                        Response.Redirect("EditarFrecuenciaEjecucionControl.aspx?IdFrecuenciaAplicacion=" & e.CommandArgument & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If

                If Not IsNothing(Request("modulo")) Then
                    Response.Redirect("EditarFrecuenciaEjecucionControl.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFrecuenciaAplicacion=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR" & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("EditarFrecuenciaEjecucionControl.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFrecuenciaAplicacion=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario"))
                End If
            End If
            If e.CommandName = "ELIMINAR" Then
                Dim ISistemaGestionRiesgosEtapaCuatro As ISistemaGestionRiesgosEtapaCuatro = _
                    CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro), _
                    ISistemaGestionRiesgosEtapaCuatro)
                ' The deletion goes through the stage-four risk service. If it throws
                ' ExceptionLogicaNegocio, no redirect happens and the error control below shows
                ' the failure.
                ISistemaGestionRiesgosEtapaCuatro.EliminarFrecuenciaAplicacion(CType(e.CommandArgument, Integer))

                ' After deleting, the page redirects to itself with the same context instead of
                ' rebinding in place, so the grid, menu and permissions are rebuilt by a fresh
                ' first-load Page_Load.
                If lblIdEstudioAmenaza.Text <> "" Then
                    If (Not IsNothing(Request("modulo"))) Then
                        Response.Redirect("ListarFrecuenciaEjecucionControl.aspx" + "?IdEstudioAmenaza=" + CType(idEstudioAmenaza, String) + "&IdEstudioEscenario=" + CType(idEstudioEscenario, String) + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id") + "&idEmpresa=" + Request("idEmpresa") + "&modulo=AR" + "&idEstudio=" + Request("idEstudio"))
                    Else
                        Response.Redirect("ListarFrecuenciaEjecucionControl.aspx" + "?IdEstudioAmenaza=" + CType(idEstudioAmenaza, String) + "&IdEstudioEscenario=" + CType(idEstudioEscenario, String) + "&idUsuario=" + Request("idUsuario"))
                    End If
                End If

                If Not IsNothing(Request("modulo")) Then
                    Response.Redirect("ListarFrecuenciaEjecucionControl.aspx" + "?IdEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id") + "&modulo=AR" + "&idEstudio=" + Request("idEstudio"))
                Else
                    Response.Redirect("ListarFrecuenciaEjecucionControl.aspx" + "?IdEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
                End If
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinding for a new page comes from the stage-four service's company query, not the
    ''' configuration query used on first load.
    ''' </summary>
    Protected Sub gvListaFrecuenciaAplicacion_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaFrecuenciaAplicacion.PageIndexChanging
        Dim ISistemaGestionRiesgosEtapaCuatro As ISistemaGestionRiesgosEtapaCuatro
        ISistemaGestionRiesgosEtapaCuatro = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro), ISistemaGestionRiesgosEtapaCuatro)

        Dim runtimeDsFrecuenciaAplicacionControl As DsFrecuenciaAplicacionControl
        runtimeDsFrecuenciaAplicacionControl = ISistemaGestionRiesgosEtapaCuatro.ConsultarFrecuenciaAplicacionControlPorEmpresa(lblIdEmpresa.Text)
        Me.gvListaFrecuenciaAplicacion.PageIndex = e.NewPageIndex
        Me.gvListaFrecuenciaAplicacion.DataSource = runtimeDsFrecuenciaAplicacionControl
        Me.gvListaFrecuenciaAplicacion.DataBind()

        ' Rebinding creates new rows with their delete links visible again, so the profile rules
        ' are applied once more to the newly displayed page.
        Permisos()
    End Sub

    ''' <summary>
    ''' Opens the edit page without IdFrecuenciaAplicacion, so no existing frequency is selected.
    ''' The study context is passed when a study threat is loaded, otherwise only the company.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        ' As in RowCommand, the study-level redirect ends the response, so the company-level
        ' redirect below runs only when no study threat is loaded.
        If lblIdEstudioAmenaza.Text <> "" Then
            If (Not IsNothing(Request("modulo"))) Then
                Response.Redirect("EditarFrecuenciaEjecucionControl.aspx" + "?IdEstudioAmenaza=" + CType(idEstudioAmenaza, String) + "&IdEstudioEscenario=" + CType(idEstudioEscenario, String) + "&idUsuario=" + Request("idUsuario") + "&idEmpresa=" + lblIdEmpresa.Text + "&id=" + Request("id") + "&modulo=AR" + "&idEstudio=" + Request("idEstudio"))
            Else
                Response.Redirect("EditarFrecuenciaEjecucionControl.aspx" + "?IdEstudioAmenaza=" + CType(idEstudioAmenaza, String) + "&IdEstudioEscenario=" + CType(idEstudioEscenario, String) + "&idUsuario=" + Request("idUsuario") + "&idEmpresa=" + lblIdEmpresa.Text)
            End If
        End If

        If (Not IsNothing(Request("modulo"))) Then
            Response.Redirect("EditarFrecuenciaEjecucionControl.aspx" + "?IdEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id") + "&modulo=AR" + "&idEstudio=" + Request("idEstudio"))
        Else
            Response.Redirect("EditarFrecuenciaEjecucionControl.aspx" + "?IdEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

End Class
