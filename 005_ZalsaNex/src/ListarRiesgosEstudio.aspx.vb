Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl


''' <summary>
''' Shows the risk categories of one study for a company, using the IdEmpresa and IdEstudio values
''' from the query string. On first load, Page_Load copies those ids into labels, and every later
''' redirect reads them back from those labels. The study id starts a chain: the study's names and
''' finished flag are loaded first, then the category grid is bound. The first load also builds the
''' master page menu and colors the to-do button by whether any auditor note is still pending. The
''' row command and both buttons only redirect to related pages, passing on the same ids plus
''' idUsuario and, for the to-do page, id.
''' </summary>
Public Class ListarRiesgosEstudio

    Inherits BasePage


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Labels are filled only here on first load, and the postback handlers read the ids from
        ' them.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))

            End If

            ' The name lookup and grid binding run only when IdEstudio is present; without it the
            ' grid is never bound.
            If Not IsNothing(Request("IdEstudio")) Then

                lblIdEstudio.Text = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)

            End If

            Dim MiMaster As EncabezadoAudap = Master
            ' For example, idEmpresa 5, idUsuario 9 and idEstudio 12 give
            ' "?idEmpresa=5&idUsuario=9&idEstudio=12", which is shared by the menu and the page
            ' path.
            Dim ParametrosMenu As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            MiMaster.CargarMenu("0404", Ambientes.AdministracionEmpresa, ParametrosMenu, lblIdEstudio.Text, lblIdEmpresa.Text)
            MiMaster.RutaPagina("04040304", ParametrosMenu)
            'Se realiza la validacion de si existen To do
            ValidarsiExistenToDos()


        End If
    End Sub

    Private Sub ValidarsiExistenToDos()
        Dim banderaToDos As Boolean = False

        Dim DaoNotaAuditor As New audEjecutarAuditoria.audDaoNotasauditor()
        Dim DS As DataSet
        Dim DaoUsu As New ConfiguracionEmpresa.DaoUsuario
        Dim DsPerfil As DataSet
        DsPerfil = DaoUsu.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' If the session user has no profile for this company, the button keeps its default color.
        If DsPerfil.Tables(0).Rows.Count = 0 Then
            Exit Sub
        End If
        ' The Consultor profile and profile 17 get the query that also takes the session user id;
        ' every other profile gets the supervisor query, which has no user filter.
        If DsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or DsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            DS = DaoNotaAuditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            DS = DaoNotaAuditor.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        ' The scan stops at the first note whose trimmed estado is "P", so red means at least one
        ' pending note and green means none.
        For Each Fila As DataRow In DS.Tables(0).Rows
            If Trim(Fila.Item("estado")) = "P" Then
                banderaToDos = True
                Exit For
            End If
        Next

        If banderaToDos = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim DsEst As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        ' Only the first row of the study table is read, so the query must return at least one
        ' row.
        DsEst = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = DsEst.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = DsEst.TblEstudio.Item(0).nombreEmpresa
        ' The study's terminado flag is passed on so the category query can take the study's state
        ' into account.
        LlenarcategoriasRiesgoEstudio(lblIdEstudio.Text, DsEst.TblEstudio.Item(0).terminado)

    End Sub

    Private Sub LlenarcategoriasRiesgoEstudio(ByVal idEstudio As Integer, ByVal Terminado As Boolean)

        Dim DsEstCat As DsEstudioCategoria
        Dim servicio As ISistemaGestionRiesgosEtapaDos
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        DsEstCat = servicio.ConsultarCategoriasCriticasPorEstudioConManejoEstado(idEstudio, Terminado)
        ' An empty result hides the grid and shows the localized no-data message instead; the else
        ' branch reverses both visibilities.
        If DsEstCat.Tables(0).Rows.Count <= 0 Then

            gvListaRiesgos.Visible = False
            lblNoCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoCategoria.Visible = True
        Else

            gvListaRiesgos.DataSource = DsEstCat
            gvListaRiesgos.DataBind()
            gvListaRiesgos.Visible = True
            lblNoCategoria.Visible = False

        End If


    End Sub

    Protected Sub gvListaRiesgos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaRiesgos.RowCommand
        Try

            ' CommandArgument is passed on as IdEstudioCategoria to the threats page.
            If e.CommandName = "EDITAR" Then
                Response.Redirect("RelacionAmenazasRiesgosEstudio.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&IdEstudioCategoria=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario"))
            End If


        Catch excepcion As ExceptionLogicaNegocio

        End Try
    End Sub

    Protected Sub gvListaRiesgos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaRiesgos.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblSi As Label = DirectCast(e.Row.FindControl("lblSi"), Label)
            Dim lblTerminado As Label = DirectCast(e.Row.FindControl("lblTerminado"), Label)

            ' The hidden lblSi holds the bound boolean as text, so it is compared with "True" to
            ' choose between the localized finished and in-study captions.
            If lblSi.Text = Boolean.TrueString Then
                lblTerminado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblTerminado"))
            Else
                lblTerminado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEnEstudio"))
            End If

        End If


    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click


        Dim opcion As String
        opcion = drpReportes.SelectedValue

        ' Only the values "2" and "3" redirect; any other selection leaves the user on this page.
        If opcion = "2" Then
            Response.Redirect("../Reportes/Etapa2/ReporteAmenazasPosiblesRiesgoCritico.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        ElseIf opcion = "3" Then
            Response.Redirect("../Reportes/Etapa2/ReporteAmenazasSelPorCategoriaEnEstudio.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarToDos.Click

        ' The incoming id is passed on unchanged, the same value used for the note query in
        ' ValidarsiExistenToDos.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

End Class
