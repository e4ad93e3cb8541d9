Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class ListarControles
    Inherits BasePage

    ''' <summary>
    ''' Lists the controls registered for one company in a paged grid, lets the user search them by
    ''' numeric code or by description, and sends add, edit, delete, report and bulk-load actions to
    ''' other pages. On the first request Page_Load reads the query string, resolves the company
    ''' from a threat study when one is given, fills the grid, the company name and the master page
    ''' menu, and then applies profile restrictions through Permisos. The identifiers live in labels
    ''' because the Int32 fields start at zero on every request, so the tail of Page_Load copies the
    ''' labels back into the fields before any postback handler runs. Every rebind of the grid is
    ''' followed by Permisos, because rebinding recreates the rows and their delete links.
    ''' </summary>
    Dim idEmpresa As Int32
    ''' <summary>
    ''' Threat study id, taken from the query on the first load and from lblIdEstudioAmenaza
    ''' afterwards; it stays 0 when neither is present, and the redirect URLs then carry 0.
    ''' </summary>
    Dim idEstudioAmenaza As Int32
    ''' <summary>
    ''' Only restored from its label when the label has text, so a missing IdEstudioEscenario
    ''' parameter gives 0 in every URL built from it.
    ''' </summary>
    Dim idEstudioEscenario As Int32
    Dim pasoCuatroUno As Int32
    Dim idEstudio As Int32

#Region "Page_Load"
    ''' <summary>
    ''' The If block runs only on the first request. The restore block at the end runs on every
    ''' request, and the Load event fires before postback events, so the click and grid handlers see
    ''' fields that are already filled.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        If (Not IsPostBack) Then
            '***   OBTENER IDENTIFICADOR   ***
            If (Not IsNothing(Request("IdEmpresa"))) Then
                ' This value can be replaced below when a threat study or PasoCuatroUno parameter
                ' is present, so the study's company takes precedence over the IdEmpresa query
                ' value.
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            '*** PARAMETROS PARA EL 5) CONSULTAR CONTROLES ***
            If (Not IsNothing(Request.Params("IdEstudioAmenaza"))) Then
                ' CInt throws on non-numeric query text. A missing IdEstudioEscenario gives
                ' Nothing, which CInt turns into 0.
                idEstudioAmenaza = CInt(Request("IdEstudioAmenaza"))
                idEstudioEscenario = CInt(Request("IdEstudioEscenario"))
                lblIdEstudioAmenaza.Text = idEstudioAmenaza
                ' The lookup also fills lblIdEstudio as a side effect, and the company id it
                ' returns replaces any IdEmpresa taken from the query.
                lblIdEmpresa.Text = ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(idEstudioAmenaza)
                lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")
                lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
            End If
            '*** PARAMETROS PARA EL 4.1) CONTROLES SUGERIDOS ***
            If (Not IsNothing(Request.Params("PasoCuatroUno"))) Then
                ' PasoCuatroUno is itself treated as a threat study id. The next call resolves the
                ' company and study labels from it, and its return value is not used.
                pasoCuatroUno = CType(Request.Params("PasoCuatroUno"), Integer)
                ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(pasoCuatroUno)
                ' Must follow the lookup above, which is what fills lblIdEstudio. The label text
                ' is converted implicitly to an integer.
                idEstudio = lblIdEstudio.Text
                lblPasoCuatroUno.Text = Request.Params("PasoCuatroUno")
            End If
            '*** LLENAR GRID ***
            LlenarDatosControles(Me.lblIdEmpresa.Text)
            '*** OBTENER NOMBRE DE LA EMPRESA ***
            CargarNombreEmpresa(Me.lblIdEmpresa.Text)
            '*** CREAR ENLACES ***
            If (Not IsNothing(Request("modulo"))) Then
                ' With "modulo" present, the menu gets code "0404" and the study id from the
                ' query, the breadcrumb uses the "id" parameter, and the report and bulk-load
                ' buttons are hidden.
                Dim empresa As EncabezadoAudap
                Dim url As String
                empresa = CType(Master, EncabezadoAudap)

                url = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
                empresa.CargarMenu("0404", 8, url, Request("idEstudio"), Request("IdEmpresa"))
                empresa.RutaPagina(Request("id"), url)
                btnReporte.Visible = False
                btnCargarDatos.Visible = False
            Else
                Dim empresa As EncabezadoAudap
                Dim url As String
                empresa = CType(Master, EncabezadoAudap)
                ' Outside the module the URL uses the resolved company label rather than the raw
                ' query value, and the menu receives 0 as the study id.
                url = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                empresa.CargarMenu("0403", 8, url, 0, Request("idEmpresa"))
                empresa.RutaPagina("0403020204", url)
            End If
            '*** BOTONES VISIBLES ***
            If (Not IsNothing(Request("modulo"))) Then
                btnReporte.Visible = False
                btnCargarDatos.Visible = False
            Else
                ' Report and bulk load follow whatever visibility btnAgregarControl currently has.
                btnCargarDatos.Visible = Me.btnAgregarControl.Visible
                btnReporte.Visible = Me.btnAgregarControl.Visible
            End If
            ' Called after the grid is bound so that it can hide the delete link in each bound
            ' row. It changes only Enabled, leaving the visibility set above as it is.
            Permisos()
        End If
        '***************************************
        If (Not (Me.lblIdEmpresa.Text = "")) Then idEmpresa = (Me.lblIdEmpresa.Text)
        If (Not (Me.lblIdEstudioAmenaza.Text = "")) Then idEstudioAmenaza = CType(Me.lblIdEstudioAmenaza.Text, Integer)
        If (Not (Me.lblIdEstudioEscenario.Text = "")) Then idEstudioEscenario = CType(Me.lblIdEstudioEscenario.Text, Integer)
        If (Not (Me.lblPasoCuatroUno.Text = "")) Then pasoCuatroUno = CType(Me.lblPasoCuatroUno.Text, Integer)
        '***************************************
    End Sub
#End Region

#Region "Permisos"

    ''' <summary>
    ''' Permisos para cada perfil
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Permisos()
        ' Reads idPerfil from the first row of the first table that PerfilUsuario returns for the
        ' session user and the company; an empty result makes Rows(0) throw.
        Dim ds As DataSet
        Dim perfil As Object
        Dim row As GridViewRow
        Dim objUsuario As DaoUsuario = New DaoUsuario()
        Dim datosSesion As Sesion
        ' When the session entry is missing, datosSesion is Nothing and reading IdUsuario below
        ' throws.
        datosSesion = CType(Session(WebCambios.DATOS_SESION), Sesion)

        ds = objUsuario.PerfilUsuario(datosSesion.IdUsuario, Me.lblIdEmpresa.Text, 0)

        perfil = ds.Tables(0).Rows(0).Item("idPerfil")
        ' For team leader, company manager and profile ids 6 and 17, adding and bulk loading are
        ' disabled and deletion is hidden. Profiles not matched by either branch keep the buttons
        ' as they are.
        If (perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17) Then
            btnAgregarControl.Enabled = False
            btnCargarDatos.Enabled = False
            For Each row In gvListaControles.Rows
                ' Acts only on the rows of the current page. Each row template needs a LinkButton
                ' with ID lnkEliminar, because a missing one yields Nothing and setting Visible
                ' then throws.
                CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next

        ElseIf (perfil = Sesion.perfilEnum.Consultor) Then
            ' A consultant may add and bulk load only inside the module, that is, when "modulo" is
            ' non-empty. Delete links are hidden either way.
            btnAgregarControl.Enabled = If(String.IsNullOrEmpty(Request("modulo")), False, True)
            btnCargarDatos.Enabled = If(String.IsNullOrEmpty(Request("modulo")), False, True)
            For Each row In gvListaControles.Rows
                CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
    End Sub

#End Region

#Region "validarUsuario"
    ''' <summary>
    ''' Disables the report button for session profile id 6, the same numeric id that Permisos
    ''' restricts.
    ''' </summary>
    Protected Sub validarUsuario()
        Dim datos As Sesion
        datos = CType(Session(WebCambios.DATOS_SESION), Sesion)
        If datos.IdPerfil = 6 Then
            btnReporte.Enabled = False
        End If

    End Sub
#End Region

#Region "Cargar Datos"
    ''' <summary>
    ''' To get an enterprise name
    ''' </summary>
    ''' <param name="codigoEmpresa">It's the Enterprise Id</param>
    ''' <remarks></remarks>
    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)
        'Configuración de la Empresa
        Dim ce As IConfiguracionEmpresa
        Dim de As DsEmpresa
        ' Looks up the company configuration service, loads the company by id and shows the name
        ' of its first row; an empty DsEmpresa makes TblEmpresa(0) throw.
        ce = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        de = ce.CargarEmpresa(codigoEmpresa)
        Me.lblNombreEmpresa.Text = de.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Llena un DataGrid con los Controles pertenecientes a una Empresa
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la Empresa</param>
    ''' <remarks>Origen código Fase 1</remarks>
    Private Sub LlenarDatosControles(ByVal idEmpresa As Integer)

        'Carga de Identificador de Empresa
        Dim configuracionEmpresa As IConfiguracionElementoSGR
        Dim mostrarControles As DsControl

        ' Only Tables(0) of the returned dataset is checked. An empty table hides the grid and
        ' shows the localized "lblNoExiste" text from the Idioma global resource instead.
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        mostrarControles = configuracionEmpresa.ConsultarControlesPorEmpresa(idEmpresa)

        If (mostrarControles.Tables(0).Rows.Count <= 0) Then
            Me.gvListaControles.Visible = False
            Me.lblNoControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblNoControl.Visible = True
        Else
            'Despliega los datos en la lista y actualiza el Grid
            Me.gvListaControles.DataSource = mostrarControles
            Me.gvListaControles.DataBind()
            Me.gvListaControles.Visible = True
            Me.lblNoControl.Visible = False
        End If
    End Sub

#End Region

#Region "gvListaControles_RowCommand"
    ''' <summary>
    ''' Elimina y modifica un control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Origen código Fase 1</remarks>
    Protected Sub gvListaControles_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaControles.RowCommand
        ' CommandArgument carries the control id for both commands. Response.Redirect ends the
        ' response by throwing, so the first redirect reached wins: threat-study context first,
        ' then PasoCuatroUno, then the plain company. For example, with lblIdEstudioAmenaza "12"
        ' and no modulo, the user goes to EditarControl.aspx with IdEstudioAmenaza=12 and the
        ' later redirects never run.
        Dim idControl As Int32
        Dim datosSesion As Sesion
        Dim usuario As Int32
        ' Session.Item returns Object, which is assigned implicitly to Sesion; a missing session
        ' entry fails when IdUsuario is read.
        datosSesion = Session.Item(WebCambios.DATOS_SESION)
        usuario = datosSesion.IdUsuario
        Try
            If (e.CommandName = "EDITAR") Then

                idControl = CType(e.CommandArgument, Integer)
                If (Not (Me.lblIdEstudioAmenaza.Text = "")) Then
                    idEstudioAmenaza = CType(Me.lblIdEstudioAmenaza.Text, Integer)
                    If (Not IsNothing(Request("modulo"))) Then
                        ' Inside the module, modulo=AR, id and idEstudio are forwarded so that the
                        ' target page keeps the same module menu and breadcrumb. The study branch
                        ' sends the company from the label under the lowercase key idEmpresa.
                        Response.Redirect("EditarControl.aspx?IdControl=" & idControl & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario") & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Else
                        Response.Redirect("EditarControl.aspx?IdControl=" & idControl & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario") & "&idEmpresa=" & Me.lblIdEmpresa.Text)
                    End If
                ElseIf (Not (Me.lblPasoCuatroUno.Text = "")) Then
                    If (Not IsNothing(Request("modulo"))) Then
                        Response.Redirect("EditarControl.aspx?IdControl=" & idControl & "&IdEmpresa=" & idEmpresa & "&PasoCuatroUno=" & Me.lblPasoCuatroUno.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Else
                        Response.Redirect("EditarControl.aspx?IdControl=" & idControl & "&IdEmpresa=" & idEmpresa & "&PasoCuatroUno=" & Me.lblPasoCuatroUno.Text & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If
                ' Reached only when neither study label is set, because the redirects above end
                ' the response first.
                If (Not IsNothing(Request("modulo"))) Then
                    Response.Redirect("EditarControl.aspx?IdControl=" & idControl & "&IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("EditarControl.aspx?IdControl=" & idControl & "&IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
                End If

            ElseIf (e.CommandName = "ELIMINAR") Then
                idControl = CType(e.CommandArgument, Integer)
                Dim eliminarControl As IConfiguracionElementoSGR
                eliminarControl = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                ' The deleting user's id goes to the service. The page then reloads itself with
                ' the same context parameters instead of rebinding in place, which also runs
                ' Permisos again on the first load.
                eliminarControl.EliminarControl(idControl, usuario)
                If (Not (Me.lblIdEstudioAmenaza.Text = "")) Then
                    If (Not IsNothing(Request("modulo"))) Then
                        Response.Redirect("ListarControles.aspx?IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario") & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Else
                        Response.Redirect("ListarControles.aspx?IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario") & "&idEmpresa=" & Me.lblIdEmpresa.Text)
                    End If
                ElseIf (Not (Me.lblPasoCuatroUno.Text = "")) Then
                    If (Not IsNothing(Request("modulo"))) Then
                        Response.Redirect("ListarControles.aspx?IdEmpresa=" & idEmpresa & "&PasoCuatroUno=" & Me.lblPasoCuatroUno.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Else
                        Response.Redirect("ListarControles.aspx?IdEmpresa=" & idEmpresa & "&PasoCuatroUno=" & Me.lblPasoCuatroUno.Text & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If
                If (Not IsNothing(Request("modulo"))) Then
                    Response.Redirect("ListarControles.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("ListarControles.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
                End If

            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught and shown in ucErroresLN. The abort raised by
            ' Response.Redirect is a different exception and passes through this handler.
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
#End Region

#Region "gvControles_PageIndexChanging"
    ''' <summary>
    ''' Paginacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvControles_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles gvListaControles.PageIndexChanging
        ' Uses the idEmpresa field restored in Page_Load. The full list is fetched even when a
        ' search is active and is then left unused.
        Dim configuracionEmpresa As IConfiguracionElementoSGR
        Dim mostrarControles As DsControl
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        mostrarControles = configuracionEmpresa.ConsultarControlesPorEmpresa(idEmpresa)
        gvListaControles.PageIndex = e.NewPageIndex
        ' With both a search text and a criterion set, btnBuscar_Click runs again so that the new
        ' page index applies to the filtered results rather than to the whole list.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaControles.DataSource = mostrarControles
            gvListaControles.DataBind()
        End If
        ' The rebind recreated the rows, so the profile rules must be applied again to the new
        ' page's delete links.
        Permisos()
    End Sub
#End Region

#Region "btnAgregarControl_Click"
    ''' <summary>
    ''' Funcionamiento del boton Agregar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAgregarControl_Click(sender As Object, e As EventArgs) Handles btnAgregarControl.Click

        ' Same precedence as editing, but no IdControl is passed, so EditarControl.aspx receives
        ' only the context parameters.
        If Not (Me.lblIdEstudioAmenaza.Text = "") Then
            idEstudioAmenaza = CType(Me.lblIdEstudioAmenaza.Text, Integer)
            If (Not IsNothing(Request("modulo"))) Then
                Response.Redirect("EditarControl.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))

            Else
                Response.Redirect("EditarControl.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&idUsuario=" & Request("idUsuario"))
            End If

        ElseIf (Not (Me.lblPasoCuatroUno.Text = "")) Then
            If (Not IsNothing(Request("modulo"))) Then
                Response.Redirect("EditarControl.aspx?IdEmpresa=" & idEmpresa & "&PasoCuatroUno=" & Me.lblPasoCuatroUno.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            Else
                Response.Redirect("EditarControl.aspx?IdEmpresa=" & idEmpresa & "&PasoCuatroUno=" & Me.lblPasoCuatroUno.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
        If (Not IsNothing(Request("modulo"))) Then
            Response.Redirect("EditarControl.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&modulo=AR" & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("EditarControl.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub
#End Region

#Region "btnBuscar_Click"
    ''' <summary>
    ''' Búsqueda del control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Origen código Fase 1</remarks>
    Protected Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim controlEncontrado As Integer
        Dim controlNombre As String
        ' This local idEmpresa shadows the field and is read from the label, so an empty label
        ' makes the conversion throw.
        Dim idEmpresa As Int32
        Dim list As DsControl
        Dim loadADatos As IConfiguracionElementoSGR
        Dim idEntero As Integer
        loadADatos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        idEmpresa = CType(Me.lblIdEmpresa.Text, Integer)
        'Si el criterio es por identificador
        If Me.rblCriterio.SelectedValue = "codigo" Then

            ' TryParse only validates the text, and CType then parses the same text. For example,
            ' "42" searches for code 42 within the company, while "4a" shows lblCodigoNoValido and
            ' hides the grid.
            If (Integer.TryParse(Me.txtCriterio.Text, idEntero)) Then
                controlEncontrado = CType(Me.txtCriterio.Text, Integer)
                list = loadADatos.BuscarControlPorIdentificador(controlEncontrado, idEmpresa)
                ' When nothing is found, lblCodigoNoValido keeps its current visibility, unlike in
                ' the description branch.
                If (list.Tables(0).Rows.Count <= 0) Then
                    Me.gvListaControles.Visible = False
                    Me.lblNoControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    Me.lblNoControl.Visible = True
                Else
                    'Despliega los datos en la lista y actualiza el Grid
                    Me.gvListaControles.DataSource = list
                    Me.gvListaControles.DataBind()
                    Permisos()
                    Me.gvListaControles.Visible = True
                    Me.lblNoControl.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                End If

            Else
                Me.lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                Me.lblCodigoNoValido.Visible = True
                Me.gvListaControles.Visible = False
            End If
            'Si el criterio es por cadena de caracteres
        ElseIf Me.rblCriterio.SelectedValue = "descripcion" Then
            controlNombre = Me.txtCriterio.Text
            list = loadADatos.BuscarControlPorDescripcion(idEmpresa, controlNombre)
            If (list.Tables(0).Rows.Count <= 0) Then
                Me.gvListaControles.Visible = False
                Me.lblCodigoNoValido.Visible = False
                Me.lblNoControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                Me.lblNoControl.Visible = True
            Else
                'Despliega los datos en la lista y actualiza el Grid
                Me.gvListaControles.DataSource = list
                Me.gvListaControles.DataBind()
                Permisos()
                Me.gvListaControles.Visible = True
                Me.lblNoControl.Visible = False
                Me.lblCodigoNoValido.Visible = False
            End If
        End If
    End Sub
#End Region

#Region "Consulta Identificador de Estudio"
    ''' <summary>
    ''' Consulta el identificador de la Empresa
    ''' </summary>
    ''' <param name="codigoEstudioAmenaza">Identificador de Estudio de Amenaza</param>
    ''' <remarks></remarks>
    Public Function ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(ByVal codigoEstudioAmenaza As Integer)
        ' Has no As clause, so it returns Object, holding the label text of the study's company
        ' id. It also sets lblIdEstudio, which Page_Load reads in the PasoCuatroUno case. A study
        ' without rows makes TblEstudioAmenaza(0) throw.
        Dim servicioEtapaDos As ISistemaGestionRiesgosEtapaDos
        Dim dse As DsEstudioAmenaza
        servicioEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        dse = servicioEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza(codigoEstudioAmenaza)
        lblIdEmpresa.Text = dse.TblEstudioAmenaza(0).idEmpresa
        lblIdEstudio.Text = dse.TblEstudioAmenaza(0).idEstudio
        Return lblIdEmpresa.Text
    End Function
#End Region

#Region "Reporte"
    ''' <summary>
    ''' Click del boton de reporte
    ''' </summary>
    ''' <param name="sender">Objeto de envio</param>
    ''' <param name="e">Argumemtos pasados en la url</param>
    ''' <remarks></remarks>
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' idEmpresa comes from the label restore in Page_Load, so it is 0 when the label was
        ' empty.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteControles.aspx" & "?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
    End Sub
#End Region

#Region "btnCargarDatos_Click"
    ''' <summary>
    ''' Click del boton de cargar datos del formato de excel al sistema
    ''' </summary>
    ''' <param name="sender">Objeto de envio</param>
    ''' <param name="e">Argumemtos pasados en la url</param>
    ''' <remarks></remarks>
    Protected Sub btnCargarDatos_Click(sender As Object, e As EventArgs) Handles btnCargarDatos.Click
        ' Tabla=Control selects the table that CargarDatos.aspx loads. The company comes from the
        ' label text rather than from the field.
        Response.Redirect("CargarDatos.aspx" & "?Tabla=Control" & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub
#End Region

End Class
