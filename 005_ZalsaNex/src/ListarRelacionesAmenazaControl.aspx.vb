Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Public Class ListarRelacionesAmenazaControl
    Inherits BasePage
    ''' <summary>
    ''' Not kept between requests: Page_Load sets it from lblIdEstudioCategria on every request, and
    ''' it stays 0 when the label is empty.
    ''' </summary>
    Dim idEstudioCategoria As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdAmenaza")) Then
                LlenarDatosAmenazaControl(Request("IdAmenaza"))
                CargarNombreAmenaza(Request("IdAmenaza"))
            End If

            ' Writing IdEstudioCategoria into a label keeps it in view state, so postbacks can
            ' still use it after the query value has gone.
            If Not IsNothing(Request("IdAmenaza")) Then
                LlenarDatosAmenazaControl(Request("IdAmenaza"))
                CargarNombreAmenaza(Request("IdAmenaza"))
                lblIdEstudioCategria.Text = Request("IdEstudioCategoria")
            End If
            Dim contenidoMenu As String
            Dim pagina As EncabezadoAudap = Master
            ' Missing query values join as empty text, giving for example
            ' "?idEmpresa=&idEstudio=...".
            contenidoMenu = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

            ' Without mod the menu uses code "0403" with study 0. With mod "ar" it uses "0404";
            ' any other mod value passes empty codes.
            If String.IsNullOrEmpty(Request("mod")) Then
                pagina.CargarMenu("0403", 8, contenidoMenu, 0, Request("idEmpresa"))
                pagina.RutaPagina("0403020203", contenidoMenu)
            Else
                pagina.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, contenidoMenu, Request("IdEstudio"), Request("IdEmpresa"))
                pagina.RutaPagina(IIf(Request("mod") = "ar", "04040304", ""), contenidoMenu)
            End If

            Permisos()
        End If

        If lblIdEstudioCategria.Text <> "" Then
            ' Implicit conversion to Integer, so label text that is not numeric throws here on
            ' every request.
            idEstudioCategoria = lblIdEstudioCategria.Text
        End If
    End Sub
    Private Sub Permisos()
        Dim objDaoUsuario As New DaoUsuario
        ' Reads only the first profile row, so a user with no profile for the company makes
        ' Rows(0) throw.
        Dim dsPerfilUs As DataSet = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("IdEmpresa"), 0)
        Dim idPerfil As Object = dsPerfilUs.Tables(0).Rows(0).Item("idPerfil")

        ' For these profiles, including the raw ids 6 and 17, the create button is disabled and
        ' the fourth grid column is hidden.
        If idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            btnEstablecerRelacion.Enabled = False
            gvListaRelAmenazaControl.Columns(3).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The caller passes the query string, which is converted to Integer here, so a non-numeric
    ''' IdAmenaza throws.
    ''' </summary>
    Private Sub LlenarDatosAmenazaControl(ByVal idAmenaza As Integer)
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsAmenazaControles As DsAmenazaControl = servicio.ConsultarRelacionAmenazaControl(idAmenaza)

        ' With no rows the grid is hidden and a localized message is shown in its place.
        If dsAmenazaControles.Tables(0).Rows.Count > 0 Then
            Me.gvListaRelAmenazaControl.DataSource = dsAmenazaControles
            Me.gvListaRelAmenazaControl.DataBind()
            gvListaRelAmenazaControl.Visible = True
            lblNoRelacion.Visible = False
        Else
            gvListaRelAmenazaControl.Visible = False
            lblNoRelacion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExisteControl"))
            lblNoRelacion.Visible = True
        End If

    End Sub
    Private Sub CargarNombreAmenaza(ByVal IdAmenaza As Integer)

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Dim dsAmenaza As DsAmenaza
        dsAmenaza = servicio.CargarAmenaza(IdAmenaza)

        lblDescripcionAmenaza.Text = ":  " & dsAmenaza.TblAmenaza(0).descripcionAmenaza

        ' The company comes from the threat's own record, not from the IdEmpresa query value.
        CargarNombreEmpresa(dsAmenaza.TblAmenaza(0).idEmpresa)
    End Sub
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub gvListaRelAmenazaControl_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaRelAmenazaControl.RowCommand
        Dim idAmenaza As Integer = Request("IdAmenaza")
        Dim idAmenazaControl As Integer

        Try
            Dim mod1 As String = ""
            If Not String.IsNullOrEmpty(Request("mod")) Then mod1 = "&mod=" & Request("mod")
            ' Only "ELIMINAR" is handled, and its CommandArgument carries the relation id to
            ' delete.
            If e.CommandName = "ELIMINAR" Then
                idAmenazaControl = e.CommandArgument
                Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                servicio.EliminarRelacionAmenazaControl(idAmenazaControl)

                ' A non-empty category label decides whether the study and category ids are
                ' carried back into the reloaded page.
                If lblIdEstudioCategria.Text <> "" Then
                    Response.Redirect("ListarRelacionesAmenazaControl.aspx?IdAmenaza=" & idAmenaza & "&IdEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&IdEstudioCategoria=" & idEstudioCategoria & "&idUsuario=" & Request("idUsuario") & mod1)
                Else
                    Response.Redirect("ListarRelacionesAmenazaControl.aspx?IdAmenaza=" & idAmenaza & "&IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & mod1)
                End If

            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub gvListaRelAmenazaControl_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaRelAmenazaControl.PageIndexChanging
        Dim idAmenaza As Integer = Request("IdAmenaza")
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsAmenazaControles As DsAmenazaControl = servicio.ConsultarRelacionAmenazaControl(idAmenaza)

        ' The new index has to be set before DataBind so that the matching page of rows is
        ' rendered.
        gvListaRelAmenazaControl.PageIndex = e.NewPageIndex
        gvListaRelAmenazaControl.DataSource = dsAmenazaControles
        gvListaRelAmenazaControl.DataBind()
        Permisos()
    End Sub

    Protected Sub btnEstablecerRelacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEstablecerRelacion.Click
        Dim mod1 As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then mod1 = "&mod=" & Request("mod")
        Dim idAmenaza As Integer = Request("IdAmenaza")
        ' Both targets carry idEstudio; they differ only in whether IdEstudioCategoria is added.
        If lblIdEstudioCategria.Text <> "" Then
            Response.Redirect("EstablecerRelAmenazaControl.aspx?IdAmenaza=" & idAmenaza & "&IdEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&IdEstudioCategoria=" & idEstudioCategoria & "&idUsuario=" & Request("idUsuario") & mod1)
        Else
            Response.Redirect("EstablecerRelAmenazaControl.aspx?IdAmenaza=" & idAmenaza & "&IdEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod1)
        End If
    End Sub
End Class
