Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Core.Interfaces
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Code-behind for the application characterization page of a study. The first GET decides by study
''' type whether this page or the process page is used, then loads the menu, escenarios, any saved
''' data and permissions. Postbacks run only the validators, the save and the navigation handlers.
''' </summary>
Public Class audCaracterizacionAplicacionA
    Inherits BasePage

    ''' <summary>
    ''' Page fields are rebuilt on every request, so these hold values only during the first load;
    ''' the postback handlers read Request and the labels instead.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudio As Integer
    Dim idTipoEstudio As Integer

    ''' <summary>
    ''' All loading is inside Not IsPostBack, so a postback keeps the control state from view state
    ''' and only the event handlers run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Not IsPostBack Then

            Dim daoE As New DaoEstudio
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The study is read first only to learn its type, before any menu or control is
            ' filled.
            Dim dsEstudio As DsEstudio = daoE.ConsultarDatosPoridEstudio(Request("idEstudio"), dataBase)

            ' Only studies of type 1 stay on this page; any other type goes to the process
            ' characterization page with the same idEmpresa, idEstudio, idUsuario and id, and
            ' Response.Redirect ends the response there.
            If (dsEstudio.TblEstudio(0).idTipoEstudio <> 1) Then
                Response.Redirect("audCaracterizacionProcesoA.aspx?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
            Else
                Dim encabezado As EncabezadoAudap = Me.Master
                ' The query carries empresa, usuario and estudio so the menu and breadcrumb links
                ' keep the same context.
                Dim query As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
                encabezado.CargarMenu("0404", 8, query, Request("idEstudio"), Request("IdEmpresa"))
                encabezado.RutaPagina("04040202", query)


                ' This also checks the user profile and redirects to SinPermisos when the user has
                ' none for this empresa.
                ValidarsiExistenToDos()
                If Not IsNothing(Request("IdEmpresa")) Then
                    ' Request values are strings; assigning them to Integer relies on VB implicit
                    ' conversion, so a non-numeric value throws InvalidCastException.
                    idEmpresa = Request("IdEmpresa")
                End If

                If Not IsNothing(Request("IdEstudio")) Then
                    idEstudio = Request("IdEstudio")
                    ' Order matters: ObtenerTipoEstudio also fills the name labels, and
                    ' ValidarEstados runs last because it may rebuild the menu built above after
                    ' changing step states.
                    idTipoEstudio = ObtenerTipoEstudio(idEstudio)
                    habilitarLinkSiguiente(idEstudio)
                    LlenarEscenarios(idEmpresa, idTipoEstudio)
                    ValidarEstados()

                End If
                ' The labels keep the ids in view state across postbacks;
                ' GuardarCaracterizacionAplicacion reads lblIdEstudio when saving.
                lblIdEmpresa.Text = Request("IdEmpresa")
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The ids are taken again from the labels, which CargarCaracterizacionAplicacion may
            ' have set from the stored application row.
            If (lblIdEmpresa.Text <> "") Then
                idEmpresa = lblIdEmpresa.Text
            End If

            If (lblIdEstudio.Text <> "") Then
                idEstudio = lblIdEstudio.Text
            End If
            ' Permissions are checked last so they can disable btnGuardar after loading has made
            ' it visible.
            validarPermisos()

        End If
    End Sub

    ''' <summary>
    ''' Acts only when a characterization already exists: it loads it into the controls, then may
    ''' mark one menu step as "T" depending on progress and areas, and rebuilds the menu.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim encabezado As EncabezadoAudap = Me.Master
        Dim daoEstudioArea As New DaoEstudioArea
        If ExisteCaracterizacion(Request("IdEstudio")) Then
            CargarCaracterizacionAplicacion(Request("IdEstudio"))
            Dim query As String
            Dim daoSiteMap As SiteMapDao
            Dim dsEstudioArea As DsEstudioArea = daoEstudioArea.ConsultarAreasPorIdEstudio(Request("idEstudio"), "")

            Dim daoEstadosEtapas As New audDaoEstadosEtapas
            Dim dsDesarrollo As DataSet = daoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))

            ' When the highest finished step is below the id in the query and the study has areas,
            ' step 04040203 is marked "T"; for example maximo 3, id "5" and two areas takes this
            ' branch. With no areas, 04040202 is marked whatever the maximum is; with areas and
            ' maximo at or above id, nothing changes.
            If ((dsDesarrollo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id"))) And dsEstudioArea.TblEstudioArea.Rows.Count > 0) Then
                daoSiteMap = New SiteMapDao
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040203")
                query = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                ' The menu is reloaded after the update so it shows the new state.
                encabezado.CargarMenu("0404", 8, query, Request("idEstudio"), Request("idEmpresa"))

            ElseIf (dsEstudioArea.TblEstudioArea.Rows.Count = 0) Then
                daoSiteMap = New SiteMapDao
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040202")
                query = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0404", 8, query, Request("idEstudio"), Request("idEmpresa"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Users with no profile for the empresa are redirected; saving is disabled for
    ''' Gestor_de_empresa, Lider_del_equipo, profile id 17, or when the stage state EstadoE5 is "T".
    ''' </summary>
    Public Sub validarPermisos()
        Dim daoCierre As New audDaoCierreEtapas
        Dim dsEstadoEtapa As DataSet = daoCierre.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim daoUsuario As New DaoUsuario
        ' The user id comes from the Sesion object stored under WebCambios.DATOS_SESION; the
        ' profile is queried for the empresa from the query string.
        Dim dsPerfil As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If (dsPerfil.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        If (dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Or dsEstadoEtapa.Tables(0).Rows(0).Item("EstadoE5") = "T") Then
            btnGuardar.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Colors the notes button: red when any listed note has estado "P" after trimming, green
    ''' otherwise, including an empty list.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim validar As Boolean = False
        Dim dao As New audDaoNotasauditor
        Dim ds As DataSet
        Dim daoUsuario As New DaoUsuario
        Dim dsPerfil As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If (dsPerfil.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Consultor and profile id 17 get the auditor query filtered by their own user id; every
        ' other profile gets the supervisor query without a user filter.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            ds = dao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            ds = dao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If
        For Each fila As DataRow In ds.Tables(0).Rows
            If Trim(fila.Item("estado")) = "P" Then
                validar = True
                Exit For
            End If
        Next
        If validar = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub

#Region "Habilitar Siguiente"
    ''' <summary>
    ''' The Next link is enabled only when the study already has an application row; after a
    ''' successful save it is enabled directly instead.
    ''' </summary>
    Protected Sub habilitarLinkSiguiente(ByVal idEstudio As Integer)
        Dim servicioSGR1 As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsAplicacion As DsAplicacion = servicioSGR1.ConsultarAplicacion(idEstudio)
        If (dsAplicacion.TblAplicacion.Count > 0) Then
            lnkSiguiente.Enabled = True
        Else
            lnkSiguiente.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' No As clause, so this returns Object and the caller converts it to Integer. It also fills
    ''' the study and empresa name labels and reads only the first row.
    ''' </summary>
    Private Function ObtenerTipoEstudio(ByVal IdEstudio As Integer)
        Dim servicioSGR1 As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = servicioSGR1.CargarEstudio(IdEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

        Return dsEstudio.TblEstudio(0).idTipoEstudio
    End Function

#Region "Llena Escenarios"
    ''' <summary>
    ''' The grid is hidden when the study has no escenarios; otherwise it is bound to the whole
    ''' DataSet, so GridView uses its first table.
    ''' </summary>
    Private Sub LlenarEscenarios(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer)
        Dim daoEstudioEscenario As New DaoEstudioEscenario
        Dim dsEstudioEscenarios As DsEstudioEscenario = daoEstudioEscenario.ConsultarEscenariosPorIdEstudio(Request("idEstudio"), "")
        If dsEstudioEscenarios.TblEstudioEscenario.Rows.Count <= 0 Then
            gvListaEscenario.Visible = False
        Else
            gvListaEscenario.DataSource = dsEstudioEscenarios
            gvListaEscenario.DataBind()
            gvListaEscenario.Visible = True
        End If
    End Sub
#End Region

#Region "Validar Existencia"
    ''' <summary>
    ''' Returns whatever the service reports for the study; ValidarEstados uses it as a condition.
    ''' </summary>
    Private Function ExisteCaracterizacion(ByVal idEstudio As Integer)
        Dim servicioSGR1 As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Return servicioSGR1.ConsultarExistenciaCaracterizacion(idEstudio)
    End Function
#End Region

#Region "Cargar Controles"
    ''' <summary>
    ''' Copies row 0 of the stored application into the labels and text boxes. Errors, including an
    ''' empty table when row 0 is read, are shown through ucErroresLN instead of being thrown.
    ''' </summary>
    Private Sub CargarCaracterizacionAplicacion(ByVal idEstudio As Integer)
        Dim servicioSGR1 As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsAplicacion As DsAplicacion
        Try
            dsAplicacion = servicioSGR1.CargarAplicacion(idEstudio)
            If (dsAplicacion.Tables(0).Rows.Count > 0) Then
                btnGuardar.Visible = True
            End If
            ' Keeping idAplicacion in a label lets a later save send the existing id instead of 0.
            lblIdAplicacion.Text = dsAplicacion.TblAplicacion(0).idAplicacion
            lblIdEstudio.Text = dsAplicacion.TblAplicacion(0).idEstudio
            txtNombreAplicacion.Text = dsAplicacion.TblAplicacion(0).nombreAplicacion
            txtProcesoApoyo.Text = dsAplicacion.TblAplicacion(0).procesonegocioApoyo
            txtObjetivoAplicacion.Text = dsAplicacion.TblAplicacion(0).objetivoAplicacion
            txtInformacionManeja.Text = dsAplicacion.TblAplicacion(0).informacionManeja
            txtEntrada.Text = dsAplicacion.TblAplicacion(0).entradaAplicacion
            txtSalida.Text = dsAplicacion.TblAplicacion(0).salidaAplicacion
            txtProveedor.Text = dsAplicacion.TblAplicacion(0).proveedorAplicacion
            txtCliente.Text = dsAplicacion.TblAplicacion(0).clienteAplicacion

        Catch ex As Exception
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
#End Region

#Region "Guardar Aplicación"
    ''' <summary>
    ''' Page.IsValid includes the length validators below, so nothing is saved while any field is
    ''' too long.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        If (Page.IsValid) Then
            GuardarCaracterizacionAplicacion()

        End If
    End Sub

    ''' <summary>
    ''' Builds a one-row DsAplicacion from the form; idAplicacion is 0 when no application was
    ''' loaded into lblIdAplicacion.
    ''' </summary>
    Private Sub GuardarCaracterizacionAplicacion()
        'Guardo la caracterización de la aplicación
        Dim dsAplicacion As DsAplicacion = New DsAplicacion
        dsAplicacion.TblAplicacion.AddTblAplicacionRow(dsAplicacion.TblAplicacion.NewTblAplicacionRow)

        If (lblIdAplicacion.Text <> "") Then
            dsAplicacion.TblAplicacion(0).idAplicacion = lblIdAplicacion.Text
        Else
            dsAplicacion.TblAplicacion(0).idAplicacion = 0
        End If
        ' lblIdEstudio was filled on first load or by CargarCaracterizacionAplicacion and is
        ' converted implicitly to Integer here.
        dsAplicacion.TblAplicacion(0).idEstudio = lblIdEstudio.Text
        dsAplicacion.TblAplicacion(0).nombreAplicacion = txtNombreAplicacion.Text
        dsAplicacion.TblAplicacion(0).procesonegocioApoyo = txtProcesoApoyo.Text
        dsAplicacion.TblAplicacion(0).objetivoAplicacion = txtObjetivoAplicacion.Text
        dsAplicacion.TblAplicacion(0).informacionManeja = txtInformacionManeja.Text
        dsAplicacion.TblAplicacion(0).entradaAplicacion = txtEntrada.Text
        dsAplicacion.TblAplicacion(0).salidaAplicacion = txtSalida.Text
        dsAplicacion.TblAplicacion(0).proveedorAplicacion = txtProveedor.Text
        dsAplicacion.TblAplicacion(0).clienteAplicacion = txtCliente.Text

        Dim dsEstudiosEscenarios As DsEstudioEscenario = New DsEstudioEscenario
        Dim idEstudioEscenario As Integer = 0
        Try
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim DaoCaracterizacion As New DaoCaracterizacion
            DaoCaracterizacion.GuardarAplicacion(dsAplicacion, dataBase)
            ' Reloading from storage refreshes lblIdAplicacion and the text boxes with what was
            ' saved, so the next save carries the stored id.
            Me.CargarCaracterizacionAplicacion(Request("idEstudio"))
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnGuardar.Visible = True
            lnkSiguiente.Enabled = True

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True

        End Try
    End Sub

#End Region

#Region "Validaciones"

    ''' <summary>
    ''' Each validator passes the typed length and its text box MaxLength to
    ''' WebCambios.NumeroCaracteresEsValido, and always sets its message from resource
    ''' lblMaximoCaracter formatted with that MaxLength.
    ''' </summary>
    Protected Sub cvNombreAplicacion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreAplicacion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtNombreAplicacion.MaxLength)
        cvNombreAplicacion.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtNombreAplicacion.MaxLength)
    End Sub

    ''' <summary>
    ''' Same rule for the supported business process field.
    ''' </summary>
    Protected Sub cvProcesoApoyo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvProcesoApoyo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtProcesoApoyo.MaxLength)
        cvProcesoApoyo.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtProcesoApoyo.MaxLength)
    End Sub

    Protected Sub cvObjetivoAplicacion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvObjetivoAplicacion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtObjetivoAplicacion.MaxLength)
        cvObjetivoAplicacion.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtObjetivoAplicacion.MaxLength)
    End Sub

    ''' <summary>
    ''' Same rule for the information handled field.
    ''' </summary>
    Protected Sub cvInformacionManeja_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvInformacionManeja.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtInformacionManeja.MaxLength)
        cvInformacionManeja.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtInformacionManeja.MaxLength)
    End Sub

    Protected Sub cvEntrada_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvEntrada.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtEntrada.MaxLength)
        cvEntrada.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtEntrada.MaxLength)
    End Sub

    Protected Sub cvSalida_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvSalida.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtSalida.MaxLength)
        cvSalida.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtSalida.MaxLength)
    End Sub

    ''' <summary>
    ''' Same rule for the supplier field.
    ''' </summary>
    Protected Sub cvProveedor_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvProveedor.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtProveedor.MaxLength)
        cvProveedor.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtProveedor.MaxLength)
    End Sub

    ''' <summary>
    ''' Same rule for the customer field.
    ''' </summary>
    Protected Sub cvCliente_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCliente.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtCliente.MaxLength)
        cvCliente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtCliente.MaxLength)
    End Sub

#End Region

#Region "Botones"

    ''' <summary>
    ''' Goes to part B of the application characterization with the same empresa, estudio, usuario
    ''' and id; Request lookups are case-insensitive, so the changed key casing still finds the
    ''' values.
    ''' </summary>
    Protected Sub lnkSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkSiguiente.Click
        Response.Redirect("~/SistemaGestionRiesgos/CaracterizacionAplicacionB.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&Id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Opens the report of this characterization with the same four query values.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Response.Redirect("~/Reportes/audEtapa2/audCaracterizacionAplicacion.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Opens the notes list whose pending notes decide this button's color in
    ''' ValidarsiExistenToDos.
    ''' </summary>
    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarToDos.Click
        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

#End Region

End Class
