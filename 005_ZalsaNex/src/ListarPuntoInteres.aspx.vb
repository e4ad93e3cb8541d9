Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Comun
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Lists the points of interest stored for the company and study named in the query string, and
''' lets the user add, edit and delete them in a MultiView that switches between a list view and an
''' edit form. LlenarDatosPuntoInteres fills the grid and then calls ValidarEstados and
''' validarPermisos, and both of those read the grid's rows, so they must run after any rebinding.
''' ValidarEstados updates stage states through SiteMapDao and reloads the master page menu.
''' validarPermisos makes the page read-only for some profiles or once a stage is closed. Saving
''' treats an empty txtId as an insert and a filled one as an update.
''' </summary>
Public Class ListarPuntoInteres
    Inherits BasePage

    ''' <summary>
    ''' On the first request, loads the menu, the page path and the data. On postbacks the grid
    ''' keeps its rows from view state, so the state and permission checks at the end still see the
    ''' same rows on every request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            'Cargar men
            Dim objPadre As EncabezadoAudap
            objPadre = DirectCast(Me.Master, EncabezadoAudap)
            ' Carries idEmpresa, idUsuario and idEstudio into the menu and path links, so the next
            ' page gets the same context.
            Dim QueryString As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            objPadre.CargarMenu("0404", 8, QueryString, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            'cargar ruta 
            objPadre.RutaPagina("0404010103", QueryString)
            If Not (IsNothing(Request.Item("IdEmpresa"))) Then
                LlenarDatosPuntoInteres()
                obtenerNombreEmpresaAndEstudio(CInt(Request.Item("IdEstudio")))

            End If
        End If
        ValidarEstados()
        validarPermisos()
    End Sub
    ''' <summary>
    ''' Marks stage states with "T" depending on whether points exist, then reloads the menu so it
    ''' shows the new states.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim daomodulos As New Core.Seguridad.Dao.SiteMapDao
        Dim estadoEtapa As New audEjecutarAuditoria.audDaoEstadosEtapas
        Dim fase As DataSet
        Dim dsmenu As DataSet
        fase = estadoEtapa.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        ' Compares the highest finished step ("maximo") with the "id" request value. If the grid
        ' has rows and maximo is lower, the states are updated up to 0404010104. If the grid is
        ' empty, they are updated up to 0404010103. Otherwise nothing changes.
        If (fase.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) And gvListaPuntoInteres.Rows.Count > 0) Then

            daomodulos.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404010101", "0404010104")
            Dim objPadre As EncabezadoAudap
            objPadre = DirectCast(Me.Master, EncabezadoAudap)
            Dim QueryString As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            objPadre.CargarMenu("0404", 8, QueryString, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

        ElseIf (gvListaPuntoInteres.Rows.Count = 0) Then
            daomodulos.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404010101", "0404010103")
            Dim objPadre As EncabezadoAudap
            objPadre = DirectCast(Me.Master, EncabezadoAudap)
            Dim QueryString As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            objPadre.CargarMenu("0404", 8, QueryString, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        End If


    End Sub

    ''' <summary>
    ''' Looks up the user's profile for this company and the state of the study's stages, then
    ''' disables editing when needed.
    ''' </summary>
    Public Sub validarPermisos()
        Dim dscierreEtapa As New audEjecutarAuditoria.audDaoCierreEtapas
        Dim Estado As DataSet
        Estado = dscierreEtapa.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        Dim daousuarioEmpresa As New DaoUsuario
        Dim dsperfil As DataSet = daousuarioEmpresa.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request.Item("idEmpresa")), 0)
        If dsperfil.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect ends the response by default, so the Rows(0) reads below are not
            ' reached when the profile lookup is empty.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' The page becomes read-only for the Gestor_de_empresa, Lider_del_equipo and Consultor
        ' profiles, for profile 17, or when EstadoE5 is "T". Because Or is used rather than
        ' OrElse, every operand is evaluated, so Estado must return a row even for those profiles.
        If dsperfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsperfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsperfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsperfil.Tables(0).Rows(0).Item("idPerfil") = 17 Or Estado.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnAgregarPuntoInteres.Enabled = False

            ' GridView.Rows holds only the rows of the page currently bound. This is why the
            ' paging handler has to call this method again after binding.
            For Each fila As GridViewRow In gvListaPuntoInteres.Rows

                If fila.RowType = DataControlRowType.DataRow Then
                    Dim lnkElimnar As LinkButton = CType(fila.FindControl("lnkEliminar"), LinkButton)
                    lnkElimnar.Visible = False
                End If
            Next
            btnGuardar.Enabled = False
            btnAdicionarotroPuntoInteres.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the study and company labels from the study loaded through the service locator. When
    ''' EmpresaEjemplo returns a value above zero, the company name gets "-" and the lblEjemplo
    ''' resource text appended.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim ISistemaGestionRiesgosEtapas1 As ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim dao As New DaoEmpresa

        Dim dsEstudio As LogicaNegocio.DsEstudio = ISistemaGestionRiesgosEtapas1.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        Dim ejemplo As Integer
        ejemplo = dao.EmpresaEjemplo(CInt(Request("idEmpresa")))
        If ejemplo > 0 Then
            lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        End If


    End Sub
    ''' <summary>
    ''' When there are no records, hides the grid and shows the "no points" message instead of
    ''' binding. Either way, it finishes with the state and permission checks.
    ''' </summary>
    Private Sub LlenarDatosPuntoInteres()
        Dim dsListapuntoInteres As DataSet
        Dim daopuntoInteres As New audDaoPuntoInteres

        dsListapuntoInteres = daopuntoInteres.ConsultarPuntosdeInteres(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
        If dsListapuntoInteres.Tables(0).Rows.Count <= 0 Then

            gvListaPuntoInteres.Visible = False
            lblPuntoInteres.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoPuntosInteres"))
            lblPuntoInteres.Visible = True

        Else
            gvListaPuntoInteres.DataSource = dsListapuntoInteres.Tables(0)
            gvListaPuntoInteres.DataBind()
            gvListaPuntoInteres.Visible = True
            lblPuntoInteres.Visible = False
        End If
        ValidarEstados()
        validarPermisos()
    End Sub

    ''' <summary>
    ''' CommandArgument holds the point's id. EDITAR loads the point into the form and fills txtId,
    ''' so the next save becomes an update. ELIMINAR deletes the point and reloads the list.
    ''' </summary>
    Protected Sub gvListaPuntoInteres_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaPuntoInteres.RowCommand
        Dim idEmpresa As Integer = Request.Item("IdEmpresa")
        Dim idPuntoInteres As Integer
        idPuntoInteres = e.CommandArgument
        Dim dao As New audDaoPuntoInteres
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    Dim ds As DataSet = dao.ConsultarPuntosdeInteresporId(idPuntoInteres)
                    txtId.Text = ds.Tables(0).Rows(0).Item("idPuntoInteres")
                    txtDescripcion.Text = ds.Tables(0).Rows(0).Item("descripcionPunto")
                    btnAdicionarotroPuntoInteres.Visible = False
                    btnGuardar.Visible = True
                    mvPuntoInteres.SetActiveView(vwEdicion)
                Case "ELIMINAR"

                    dao.EliminarPuntoInteres(CInt(e.CommandArgument))
                    LlenarDatosPuntoInteres()
                    ValidarEstados()
            End Select
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Queries the data again and sets PageIndex before DataBind, so the new page is rendered. Then
    ''' the delete links on the newly bound rows are hidden if the user cannot edit.
    ''' </summary>
    Protected Sub gvListaPuntoInteres_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaPuntoInteres.PageIndexChanging
        Dim daoPunto As New audDaoPuntoInteres
        Dim DsInteres As DataSet
        DsInteres = daoPunto.ConsultarPuntosdeInteres(CInt(Request.Item("idEmpresa")), CInt(Request.Item("idEstudio")))
        gvListaPuntoInteres.PageIndex = e.NewPageIndex()
        gvListaPuntoInteres.DataSource = DsInteres.Tables(0)
        gvListaPuntoInteres.DataBind()
        validarPermisos()
    End Sub
    ''' <summary>
    ''' Clearing txtId makes btnGuardar insert a new record instead of updating one.
    ''' </summary>
    Protected Sub btnAgregarPuntoInteres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarPuntoInteres.Click

        txtId.Text = ""
        txtDescripcion.Text = ""
        btnAdicionarotroPuntoInteres.Visible = False
        btnGuardar.Visible = True
        mvPuntoInteres.SetActiveView(vwEdicion)

    End Sub
    ''' <summary>
    ''' Clears the form for another entry without switching views, because the edit view is already
    ''' active after a save.
    ''' </summary>
    Private Sub btnAdicionarotroPuntoInteres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarotroPuntoInteres.Click
        txtId.Text = ""
        txtDescripcion.Text = ""
        btnAdicionarotroPuntoInteres.Visible = False
        btnGuardar.Visible = True
    End Sub

    ''' <summary>
    ''' Page.IsValid includes the length check in cvdescripcion_ServerValidate.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        If Not Page.IsValid Then Exit Sub

        Dim daoPuntoInteres As New audDaoPuntoInteres

        Try
            If txtId.Text.Trim() = "" Then

                ' The id returned by the insert is stored in txtId, so a repeated save without
                ' clearing the form updates this record.
                txtId.Text = daoPuntoInteres.InsertarPuntoInteres(txtDescripcion.Text.Trim(), CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
                LlenarDatosPuntoInteres()
                mvPuntoInteres.SetActiveView(vwConsulta)
            Else
                daoPuntoInteres.ActualizarPuntoInteres(CInt(txtId.Text.Trim()), txtDescripcion.Text.Trim(), CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
                LlenarDatosPuntoInteres()
                mvPuntoInteres.SetActiveView(vwConsulta)
                ValidarEstados()
            End If

            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            ' The success text is set but stays hidden.
            lblExito.Visible = False
            btnGuardar.Visible = False
            btnAdicionarotroPuntoInteres.Visible = True
            ValidarEstados()

        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            ' Guardar stays visible so the user can correct the input and save again.
            btnGuardar.Visible = True
            btnAdicionarotroPuntoInteres.Visible = False
        End Try

    End Sub


    ''' <summary>
    ''' Checks the description length against the text box's MaxLength. The resource message is
    ''' formatted with MaxLength as its argument, so the error text shows the limit.
    ''' </summary>
    Protected Sub cvdescripcion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvdescripcion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcion.MaxLength)
        cvdescripcion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcion.MaxLength)
    End Sub


End Class
