Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio

Public Class ListarModelosRiesgo
    Inherits BasePage

    ''' <summary>
    ''' Neither field survives a postback on its own, so Page_Load refills both from lblIdEmpresa
    ''' and lblIdCategoria on every request; their label text is carried across postbacks by view
    ''' state.
    ''' </summary>
    Private idEmpresa As Integer
    Private idCategoria As Integer

    ''' <summary>
    ''' On the first request it reads IdEmpresa and IdCategoria from the query string, fills the
    ''' grid and company name, stores both ids in labels, builds the master page menu and applies
    ''' permissions. On every request, postbacks included, it then copies the label values back into
    ''' the fields so the event handlers have them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of each request, so an error shows only on the
        ' request whose handler raised it.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                LlenarDatosModelosRiesgo(idEmpresa)
                CargarNombreEmpresa(idEmpresa)
            End If
            ' With no IdEmpresa in the request, idEmpresa keeps its default 0, so the label holds
            ' "0" and the grid and company name are never loaded.
            lblIdEmpresa.Text = idEmpresa
            If Not IsNothing(Request("IdCategoria")) Then
                idCategoria = Request("IdCategoria")
            End If
            lblIdCategoria.Text = idCategoria

            Dim mp As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim parametros As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
            ' Without mod, the menu uses "0403" and 8 with no study id. With mod=ar, it uses
            ' "0404" and 6 plus idEstudio. Any other mod value passes empty codes.
            If String.IsNullOrEmpty(Request("mod")) Then
                mp.CargarMenu("0403", 8, parametros, Nothing, Request("idEmpresa"))
                mp.RutaPagina("0403020202", parametros)
            Else
                mp.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, parametros, Request("idEstudio"), Request("idEmpresa"))
                mp.RutaPagina(IIf(Request("mod") = "ar", "04040301", ""), parametros)
            End If
            ' This call comes after the grid is bound, because Permisos can only hide delete links
            ' in rows that already exist.
            Permisos()

        End If
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdCategoria.Text <> "" Then
            idCategoria = lblIdCategoria.Text
        End If
    End Sub

    ''' <summary>
    ''' Reads the profile of the session user for this company from the first row of the first
    ''' table. For the profiles listed, it disables adding and hides lnkEliminar in each current
    ''' grid row. Because it touches only existing rows, it must run again after every rebind.
    ''' </summary>
    Private Sub Permisos()
        Dim doUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        Dim ds As DataSet = doUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, Nothing)
        Dim perfil As Object = ds.Tables(0).Rows(0)("idPerfil")
        If perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            btnAgregarModeloRiesgo.Enabled = False
            For Each renglon As GridViewRow In gvListaModeloRiesgo.Rows
                CType(renglon.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' An empty result hides the grid and shows the localized "lblNoExiste" message. Otherwise the
    ''' dataset is bound and the message is hidden.
    ''' </summary>
    Private Sub LlenarDatosModelosRiesgo(ByVal idEmpresa As Integer)
        Dim servicioTerminado As IConfiguracionElementoSGR = _
               LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsModelosRiesgo As DsModRiesgo = servicioTerminado.ConsultarModRiesgos(idEmpresa)

        If (dsModelosRiesgo.Tables(0).Rows.Count <= 0) Then
            gvListaModeloRiesgo.Visible = False
            lblNoModelosRiesgo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoModelosRiesgo.Visible = True
        Else
            gvListaModeloRiesgo.DataSource = dsModelosRiesgo
            gvListaModeloRiesgo.DataBind()
            gvListaModeloRiesgo.Visible = True
            lblNoModelosRiesgo.Visible = False
        End If
    End Sub

    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarModeloRiesgo.Click
        ' Response.Redirect ends the request, so the second redirect runs only when the category
        ' label is empty or "0". For example, "0" gives a URL without IdCategoria.
        If lblIdCategoria.Text <> "" AndAlso lblIdCategoria.Text <> "0" Then
            Response.Redirect("EditarModeloRiesgo.aspx?IdEmpresa=" & idEmpresa & "&IdCategoria=" & lblIdCategoria.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
        End If
        Response.Redirect("EditarModeloRiesgo.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub

    ''' <summary>
    ''' The CommandArgument of the row is taken as the model id. EDITAR opens the editor. ELIMINAR
    ''' deletes the model through the service and then reloads this list.
    ''' </summary>
    Protected Sub gvListaModeloRiesgo_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaModeloRiesgo.RowCommand
        Try
            If e.CommandName = "EDITAR" Then
                Dim id As Integer = e.CommandArgument
                If lblIdCategoria.Text <> "" AndAlso lblIdCategoria.Text <> "0" Then
                    ' Inside the category branch, mod=ar is added only when idEstudio is present.
                    ' Without a category, the fallback redirect always adds it.
                    If String.IsNullOrEmpty(Request("idEstudio")) Then
                        Response.Redirect("EditarModeloRiesgo.aspx?IdModeloRiesgo=" & id & "&IdEmpresa=" & idEmpresa & "&IdCategoria=" & lblIdCategoria.Text & "&idUsuario=" & Request("idUsuario"))
                    Else
                        Response.Redirect("EditarModeloRiesgo.aspx?IdModeloRiesgo=" & id & "&IdEmpresa=" & idEmpresa & "&IdCategoria=" & lblIdCategoria.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
                    End If
                End If
                Response.Redirect("EditarModeloRiesgo.aspx?IdModeloRiesgo=" & id & "&IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
            ElseIf e.CommandName = "ELIMINAR" Then
                Dim id As Integer = e.CommandArgument
                Dim servicioTerminado As IConfiguracionElementoSGR = _
                  LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                servicioTerminado.EliminarModeloRiesgo(id)
                ' The reload passes "idCategoria" in lower case. Request lookups in ASP.NET ignore
                ' case, so Page_Load still reads it as IdCategoria.
                If lblIdCategoria.Text <> "" AndAlso lblIdCategoria.Text <> "0" Then
                    Response.Redirect("ListarModelosRiesgo.aspx?IdEmpresa=" & idEmpresa & "&idCategoria=" & lblIdCategoria.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
                End If
                Response.Redirect("ListarModelosRiesgo.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Llena el Gridview al cambiar el indice de pagina del Gridview
    ''' </summary>
    ''' <param name="sender">Generado por el objeto</param>
    ''' <param name="e">Contiene la informacion del evento</param>
    ''' <remarks>Fecha: 05/10/2011</remarks>
    Protected Sub gvListaModeloRiesgo_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaModeloRiesgo.PageIndexChanging
        ' The list is queried again on each page change rather than cached. idEmpresa is already
        ' restored from its label because Page_Load runs before this handler.
        Dim servicioTerminado As IConfiguracionElementoSGR = _
          LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsModelosRiesgo As DsModRiesgo = servicioTerminado.ConsultarModRiesgos(idEmpresa)
        gvListaModeloRiesgo.PageIndex = e.NewPageIndex
        gvListaModeloRiesgo.DataSource = dsModelosRiesgo
        gvListaModeloRiesgo.DataBind()
        ' DataBind recreates the rows, which brings back the delete links, so the permissions have
        ' to be applied again.
        Permisos()
    End Sub

    ''' <summary>
    ''' Shows the nombreEmpresa of the first TblEmpresa row. It runs only on the first request, and
    ''' the label keeps the name on postbacks.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmp As Integer)

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim registros As DsEmpresa = servicio.CargarEmpresa(idEmp)
        lblNombreEmpresa.Text = registros.TblEmpresa(0).nombreEmpresa
    End Sub
End Class
