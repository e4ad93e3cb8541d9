Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Comunes.utilidades
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocioImpl
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Shows the overtime reasons in a grid and lets the user add or edit one in a second view of a
''' MultiView. On first load it checks permissions, builds the master page menu and breadcrumb from
''' the idEmpresa, idUsuario and idEstudio query values, binds the grid and shows the study and
''' company names. The grid's EDITAR command loads one record into the edit fields and puts its id
''' in txtId, while the add buttons clear those fields. Saving inserts when txtId is blank and
''' updates otherwise, then rebinds the grid and returns to the list view.
''' </summary>
Public Class ListarMotivosSobretiempo
    Inherits BasePage

    ''' <summary>
    ''' One data-access object per request, used for listing, paging, the edit lookup, insert and
    ''' update.
    ''' </summary>
    Dim MotivosSobretiempo As New audDaoMotivosSobretiempo

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on the first request; on postbacks the grid and labels keep their values
        ' through view state.
        If Not IsPostBack Then
            validarPermisos()
            Dim mst As EncabezadoAudap = Me.Master
            Dim complementoRuta As String
            ' Suffix added to the menu and breadcrumb links so the three ids carry over, e.g.
            ' idEmpresa=3, idUsuario=7, idEstudio=12 gives
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12".
            complementoRuta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            mst.CargarMenu("0404", 8, complementoRuta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            mst.RutaPagina(Request("id"), complementoRuta)
            ' The grid and the study and company names are loaded only when IdEmpresa is present
            ' in the request.
            If Not (IsNothing(Request("IdEmpresa"))) Then

                LlenarDatosMotivosIncumplimiento()
                obtenerNombreEmpresaAndEstudio(CInt(Request("IdEstudio")))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends users with no profile for this company to the no-permission page; otherwise it
    ''' disables Save for the listed profiles, or when the study's EstadoE5 stage value is "T".
    ''' </summary>
    Public Sub validarPermisos()
        Dim audDaoCierreEtapas = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEstadoEtapa = audDaoCierreEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        Dim daoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        ' Response.Redirect ends the response, so the Rows(0) reads below run only when a profile
        ' row exists.
        If (dsPerfilUsuario.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Or evaluates all four conditions, so the first stage-state row is read even when the
        ' profile already matches.
        If (dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = 17 Or dsEstadoEtapa.Tables(0).Rows(0)("EstadoE5") = "T") Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When the query returns no rows, the grid is hidden and the localized "lblNoExiste" message
    ''' is shown in its place.
    ''' </summary>
    Private Sub LlenarDatosMotivosIncumplimiento()
        Dim dsMotivosSobretiempo As DataSet = MotivosSobretiempo.ConsultarMotivosSobreTiempo()
        If dsMotivosSobretiempo.Tables(0).Rows.Count > 0 Then
            gvListaMotivosSobretiempo.DataSource = dsMotivosSobretiempo.Tables(0)
            gvListaMotivosSobretiempo.DataBind()
            gvListaMotivosSobretiempo.Visible = True
            lblNo.Visible = False
        Else
            gvListaMotivosSobretiempo.Visible = False
            lblNo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNo.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Reads only the first row of the study data set from the stage-one service, which is found
    ''' through LocalizadorServicios.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicioUno As ISistemaGestionRiesgosEtapaUno
        servicioUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim objEstudio As DsEstudio
        objEstudio = servicioUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = objEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = objEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' CInt runs before the Try, so a non-numeric CommandArgument is not caught here. Only EDITAR
    ''' is handled, and only ExceptionLogicaNegocio is shown in the error control.
    ''' </summary>
    Protected Sub gvListaOtrosRecursos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaMotivosSobretiempo.RowCommand
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim motivo As Integer = CInt(e.CommandArgument)
        Dim ds As DataSet
        Try


            Select Case e.CommandName


                Case "EDITAR"

                    ds = MotivosSobretiempo.ConsultarMotivosSobreTiempoporid(motivo)

                    ' Putting the id in txtId is what makes btnGuardar update this record instead
                    ' of inserting a new one.
                    txtId.Text = CStr(ds.Tables(0).Rows(0).Item("idMotivo"))
                    txtDescripcion.Text = CStr(ds.Tables(0).Rows(0).Item("descripcion"))
                    txtDetalle.Text = CStr(ds.Tables(0).Rows(0).Item("detalle"))

                    '---- Refresca el botón Adicionar, para que aparezca en la misma forma ----
                    btnAdicionarOtro.Visible = False
                    btnGuardar.Visible = True

                    '--- Cambia a la Vista de Edición ----
                    mvOtrosRecursos.SetActiveView(vwEdicion)


            End Select
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The data is queried again and rebound because the grid keeps no data source between
    ''' postbacks. PageIndex is set before DataBind so the new page is rendered.
    ''' </summary>
    Protected Sub gvListaOtrosRecursos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaMotivosSobretiempo.PageIndexChanging
        Dim dsMotivosSobretiempo As DataSet = MotivosSobretiempo.ConsultarMotivosSobreTiempo()
        gvListaMotivosSobretiempo.PageIndex = e.NewPageIndex
        gvListaMotivosSobretiempo.DataSource = dsMotivosSobretiempo.Tables(0)
        gvListaMotivosSobretiempo.DataBind()
    End Sub

    ''' <summary>
    ''' Clearing txtId makes the next save an insert.
    ''' </summary>
    Protected Sub btnAgregarOtrosRecursos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarOtrosRecursos.Click
        '---- Refresca el TextBox de Descripción ----
        txtId.Text = ""
        txtDescripcion.Text = ""
        txtDetalle.Text = ""

        '---- Refresca el botón Adicionar, para que aparezca en la misma forma ----
        btnAdicionarOtro.Visible = False
        btnGuardar.Visible = True

        '--- Cambia a la Vista de Edición ----
        mvOtrosRecursos.SetActiveView(vwEdicion)

    End Sub

    ''' <summary>
    ''' Clears the form like the add button but does not switch views, so it is used from the edit
    ''' view.
    ''' </summary>
    Private Sub btnAdicionarOtroImpacto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtro.Click

        '---- Refresca el TextBox de Descripción ----
        txtId.Text = ""
        txtDescripcion.Text = ""
        txtDetalle.Text = ""

        '---- Refresca el botón Adicionar, para que aparezca en la misma forma ----
        btnAdicionarOtro.Visible = False
        btnGuardar.Visible = True


    End Sub


    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click



        Try
            ' A blank id means a new record, and the value returned by the insert is stored in
            ' txtId.
            If txtId.Text.Trim = "" Then

                txtId.Text = MotivosSobretiempo.InsertarMotivosSobretiempo(txtDescripcion.Text.Trim(), txtDetalle.Text.Trim())

                LlenarDatosMotivosIncumplimiento()
                mvOtrosRecursos.SetActiveView(vwConsulta)
            Else
                ' The update passes the description and detail as typed, while the insert trims
                ' them.
                MotivosSobretiempo.ActualizarMotivosSobretiempo(txtDescripcion.Text, txtDetalle.Text, CInt(txtId.Text.Trim()))
                LlenarDatosMotivosIncumplimiento()
                mvOtrosRecursos.SetActiveView(vwConsulta)
            End If
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = False

            ' After a successful save, Save is hidden and Add is shown. The error path does the
            ' opposite so the user can retry.
            btnGuardar.Visible = False
            btnAdicionarOtro.Visible = True

        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnAdicionarOtro.Visible = False
        End Try

    End Sub

End Class
