Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls

Partial Public Class ListarSegmentos
    Inherits BasePage

    Dim idEmpresa As Integer
    Dim idAgente As Integer
    Dim idEstudioAmenaza As Integer

    ''' <summary>
    ''' Runs before any button or grid event handler on the same request. On first load it copies
    ''' the query-string IDs into labels. On every request, postbacks included, it copies those
    ''' label values back into the fields, so the handlers below see the IDs after a postback.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then


            ' The field is assigned from the raw query-string text by implicit conversion. The
            ' label below keeps that same raw text, or an empty string when the key is absent.
            If Not IsNothing(Request("IdEstudioAmenaza")) Then
                idEstudioAmenaza = Request("IdEstudioAmenaza")
            End If
            ' The later checks for an empty string or "0" in this label decide whether
            ' IdEstudioAmenaza is carried into the edit and list URLs.
            lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")
            If Not IsNothing(Request("IdEmpresa")) Then
                CargarNombreEmpresa(Request("IdEmpresa"))
                idEmpresa = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdAgente")) Then
                idAgente = Request("IdAgente")
                CargarAgenteGenerador(idAgente)
                LlenarDatosSegmentos(idAgente)
            End If
            ' If IdEmpresa was absent, idEmpresa is still 0 here, so the label holds "0" and not
            ' an empty string. Permisos and the menu link then receive that "0".
            lblIdEmpresa.Text = idEmpresa

            lblIdAgente.Text = Request("IdAgente")

            Dim encabezado As EncabezadoAudap
            encabezado = DirectCast(Me.Master, EncabezadoAudap)
            ' The query string built here is handed to the master header for both the menu and the
            ' breadcrumb. It always uses the label value of the company, not the raw request
            ' value.
            Dim liga As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' An empty "mod" selects the "0403" menu and breadcrumb with no study. Any non-empty
            ' "mod" loads the study name, hides the report button and uses the "0404" menu with
            ' the request's IdEstudio.
            If String.IsNullOrEmpty(Request("mod")) Then
                lblEstudio.Visible = False
                lblNombreEstudio.Visible = False
                encabezado.CargarMenu("0403", 8, liga, 0, lblIdEmpresa.Text)
                encabezado.RutaPagina("0403020207", liga)
            Else
                obtenerNombreEstudio(Request("idEstudio"))
                encabezado.CargarMenu("0404", 6, liga, Request("IdEstudio"), lblIdEmpresa.Text)
                encabezado.RutaPagina("04040305", liga)
            End If


            ' Called after LlenarDatosSegmentos has bound the grid, so the delete links exist in
            ' the rows and can be hidden. Called this way, it runs only on first load;
            ' PageIndexChanging calls it again after rebinding.
            Permisos()
        End If
        ' Restores the fields from the labels on each request. A blank label leaves the field at
        ' its default 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdAgente.Text <> "" Then
            idAgente = lblIdAgente.Text
        End If
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = lblIdEstudioAmenaza.Text
        End If
    End Sub

    ''' <summary>
    ''' Reads idPerfil from the first row of the profile query for the session user and the page's
    ''' company. Lider_del_equipo, Gestor_de_empresa, 6 and 17 lose both adding and deleting.
    ''' Consultor loses deleting and can add only when "mod" is present. Any other profile is left
    ''' unchanged.
    ''' </summary>
    Private Sub Permisos()
        Dim tabla As DataSet
        Dim dao As New DaoUsuario
        tabla = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim x As GridViewRow
        Dim y As GridViewRow
        Dim perfil = tabla.Tables(0).Rows(0)("idPerfil")
        If (perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17) Then
            btnAgregarSegmento.Enabled = False
            For Each x In gvListaSegmentos.Rows
                CType(x.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        ElseIf perfil = Sesion.perfilEnum.Consultor Then
            ' Example: with no "mod" the add button is disabled. With "mod=1" it stays enabled.
            btnAgregarSegmento.Enabled = If(String.IsNullOrEmpty(Request("mod")), False, True)
            For Each y In gvListaSegmentos.Rows
                CType(y.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resolves the company service through the locator and shows the name from the first row of
    ''' the returned company table.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal numEmpresa As Integer)

        Dim dtsEmpresa As DsEmpresa
        Dim empresa As IConfiguracionEmpresa
        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        dtsEmpresa = empresa.CargarEmpresa(numEmpresa)
        lblNombreEmpresa.Text = dtsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Reached only when "mod" is non-empty. It makes the study labels visible, hides the report
    ''' button, and then fills in the study name from the first row of the loaded study.
    ''' </summary>
    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        btnReporte.Visible = False
        Dim dsEstudio As DsEstudio
        Dim estudio As ISistemaGestionRiesgosEtapaUno
        estudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = estudio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
    End Sub

    Private Sub CargarAgenteGenerador(ByVal numAgente As Integer)
        Dim dtsAgenteGenerador As DsAgenteGenerador
        Dim agenteGenerador As IConfiguracionElementoSGR
        agenteGenerador = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        dtsAgenteGenerador = agenteGenerador.CargarAgente(numAgente)
        ' The name is prefixed with a colon and two spaces so it reads as a continuation of a
        ' caption beside it.
        lblNombreAgenteG.Text = ":  " & dtsAgenteGenerador.TblAgenteGenerador(0).nombreAgente
    End Sub

    ''' <summary>
    ''' A result with no rows hides the grid and shows the localized "lblNoExiste" text. Otherwise
    ''' the whole DataSet is bound and the grid is shown.
    ''' </summary>
    Private Sub LlenarDatosSegmentos(ByVal idAgente As Integer)
        Dim dtsSegmentos As DsSegmento
        Dim GestionConfiguracionSegmentos As IConfiguracionElementoSGR
        GestionConfiguracionSegmentos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        dtsSegmentos = GestionConfiguracionSegmentos.ConsultarSegmentos(idAgente)
        If dtsSegmentos.Tables(0).Rows.Count <= 0 Then

            gvListaSegmentos.Visible = False
            lblNoSegmento.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoSegmento.Visible = True
        Else
            gvListaSegmentos.DataSource = dtsSegmentos
            gvListaSegmentos.DataBind()
            gvListaSegmentos.Visible = True
            lblNoSegmento.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The IDs come from Request rather than the restored fields. Request still holds the query
    ''' string because the postback goes to the same URL. The command argument carries the segment
    ''' ID, and any "mod" value is forwarded to the next page.
    ''' </summary>
    Protected Sub gvListaSegmentos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaSegmentos.RowCommand
        Dim idAgente As Integer
        Dim idEmpresa As Integer
        Dim idSegmento As Integer
        idAgente = Request("IdAgente")
        idEmpresa = Request("IdEmpresa")
        Try
            Dim mod2 = ""
            If Not String.IsNullOrEmpty(Request("mod")) Then
                mod2 = "&mod=" & Request("mod")
            End If
            If e.CommandName = "EDITAR" Then
                idSegmento = e.CommandArgument
                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                    ' Response.Redirect ends the request here, so the redirect after this block
                    ' runs only when IdEstudioAmenaza is empty or "0".
                    Response.Redirect("EditarSegmento.aspx?IdSegmento=" & idSegmento & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idUsuario=" & Request("idUsuario") & mod2)
                End If
                Response.Redirect("EditarSegmento.aspx?IdSegmento=" & idSegmento & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod2)
            ElseIf e.CommandName = "ELIMINAR" Then
                idSegmento = e.CommandArgument
                Dim GestionConfiguracionSegmentos As IConfiguracionElementoSGR
                GestionConfiguracionSegmentos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                ' After the delete, the page redirects back to itself with the same parameters, so
                ' the list is queried again instead of shown from the posted-back grid.
                GestionConfiguracionSegmentos.EliminarSegmento(idSegmento)
                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                    Response.Redirect("ListarSegmentos.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idUsuario=" & Request("idUsuario") & mod2)
                End If
                Response.Redirect("ListarSegmentos.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod2)

            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught and shown in the error control. Any other
            ' exception propagates.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The grid keeps no data source across postbacks, so the segments are queried again for
    ''' idAgente, which Page_Load restored from its label. Rebinding recreates the row controls, so
    ''' Permisos must run again to hide the delete links.
    ''' </summary>
    Protected Sub gvListaSegmentos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaSegmentos.PageIndexChanging
        Dim dtsSegmentos As DsSegmento
        Dim GestionConfiguracionSegmentos As IConfiguracionElementoSGR
        GestionConfiguracionSegmentos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        dtsSegmentos = GestionConfiguracionSegmentos.ConsultarSegmentos(idAgente)

        gvListaSegmentos.PageIndex = e.NewPageIndex
        gvListaSegmentos.DataSource = dtsSegmentos
        gvListaSegmentos.DataBind()
        Permisos()
    End Sub

    ''' <summary>
    ''' Sends the agent ID and no segment ID to the edit page. IdEstudioAmenaza is included only
    ''' when its label is neither empty nor "0".
    ''' </summary>
    Protected Sub btnAgregarSegmento_Click(sender As Object, e As EventArgs) Handles btnAgregarSegmento.Click
        Dim mod2 = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod2 = "&mod=" & Request("mod")
        End If
        If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
            Response.Redirect("EditarSegmento.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod2)
        End If
        Response.Redirect("EditarSegmento.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod2)
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim mod2 = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod2 = "&mod=" & Request("mod")
        End If
        ' This URL never includes IdEstudioAmenaza, whatever the label holds.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteSegmentos.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod2)
    End Sub

    ''' <summary>
    ''' Unlike Permisos, this check uses the profile stored in the session. For profile 3, when the
    ''' page was opened with an IdEstudioAmenaza other than empty or "0", each data row's delete
    ''' link is disabled and its client-side click script is cleared.
    ''' </summary>
    Protected Sub gvListaSegmentos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaSegmentos.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lnkEliminar As LinkButton
            lnkEliminar = DirectCast(e.Row.FindControl("lnkEliminar"), LinkButton)
            Dim datosSesion As Sesion = DirectCast(Session(WebCambios.DATOS_SESION), Sesion)

            If datosSesion.IdPerfil = 3 Then
                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                    lnkEliminar.Enabled = False
                    lnkEliminar.OnClientClick = ""
                End If
            End If
        End If

    End Sub

End Class
