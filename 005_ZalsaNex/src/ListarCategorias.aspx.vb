Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Enumeraciones
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Comunes.Enumeraciones
Public Class ListarCategorias
    Inherits BasePage

    ''' <summary>
    ''' Page fields do not survive between requests. The last step of Page_Load sets this one again
    ''' on every request from lblIdEmpresa, which keeps its text across postbacks, so the event
    ''' handlers that run after Load can use it.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' This field is assigned only in the EDITAR branch of gvListaCategoria_RowCommand. The other
    ''' redirects that use it read whatever value it holds in the current request.
    ''' </summary>
    Private idEstudio As Integer

#Region "Metodos de la pagina"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control is hidden at the start of every request, so it shows only on the
        ' postback where RowCommand caught a business exception.
        ucErroresLN.Visible = False
        If Not IsPostBack Then

            ' Request(...) searches the query string, form, cookies and server variables, and its
            ' keys are not case sensitive, so "IdEmpresa" and "idEmpresa" read the same value.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.LlenarDatosCategorias(Request("IdEmpresa"))
                ' The company name is loaded after the grid. In the "mod" branch below,
                ' CargarEstudio runs later and overwrites lblNombreEmpresa with the study's
                ' company name.
                Me.CargarNombreEmpresa(Request("IdEmpresa"))
            End If
            lblIdEmpresa.Text = Request("IdEmpresa")
            Dim master As EncabezadoAudap
            master = CType(Me.Master, EncabezadoAudap)
            Dim ruta As String
            ' Absent parameters concatenate as empty text. For example, with idEmpresa 12,
            ' idUsuario 3 and no idEstudio, the result is "?idEmpresa=12&idUsuario=3&idEstudio=".
            ruta = "?" & "idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' Without "mod", the page runs in company-configuration mode. With "mod", it runs in
            ' study mode: the data-load and report buttons are hidden and the study labels are
            ' filled.
            If String.IsNullOrEmpty(Request("mod")) Then
                master.CargarMenu("0403", 8, ruta, 0, CInt(Request("idEmpresa")))
                master.RutaPagina("0403020202", ruta)
            Else
                btnCargarDatos.Visible = False
                btnReporte.Visible = False
                btnReporteRelacion.Visible = False
                Me.CargarEstudio(CInt(Request("idEstudio")))
                ' The menu and route codes are passed only when mod is "ar". Any other non-empty
                ' mod value passes empty codes but still uses the study menu layout.
                master.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, ruta, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                master.RutaPagina(IIf(Request("mod") = "ar", "04040301", ""), ruta)
            End If
            ' Permissions are applied only on the first load here. Button Enabled states then
            ' persist through postbacks, but the grid rows are recreated on every rebind, so the
            ' paging and search handlers call Permisos again.
            Me.Permisos()
        End If

        If lblIdEmpresa.Text <> "" Then
            ' This is an implicit String-to-Integer conversion, so text that is not numeric raises
            ' an InvalidCastException on every request.
            idEmpresa = lblIdEmpresa.Text
        End If

    End Sub
    
    ''' <summary>
    ''' Permisos reads the user's profile for this company from the first row of the first table.
    ''' That call needs at least one row, or the row access throws.
    ''' </summary>
    Private Sub Permisos()
        Dim user As New DaoUsuario
        Dim sesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim dsRegistrosRelacionados = user.PerfilUsuario(CStr(sesion.IdUsuario), lblIdEmpresa.Text, 0)
        Dim i As GridViewRow
        Dim perfil = dsRegistrosRelacionados.Tables(0).Rows(0).Item("idPerfil")

        ' The listed profiles lose the add, data-load and relation-report buttons. The delete link
        ' is hidden in every row currently bound to the grid.
        If perfil = Global.ZalsaNex.Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Global.ZalsaNex.Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            btnAgregarCategoria.Enabled = False
            btnCargarDatos.Enabled = False
            btnReporteRelacion.Enabled = False
            For Each i In gvListaCategoria.Rows
                CType(i.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        Else
            ' A Consultor gets the three buttons enabled only when "mod" is present, and never
            ' gets delete links. Profiles matched by neither branch keep the controls as the
            ' markup defines them.
            If perfil = Global.ZalsaNex.Sesion.perfilEnum.Consultor Then
                btnAgregarCategoria.Enabled = Not String.IsNullOrEmpty(Request("mod"))
                btnCargarDatos.Enabled = Not String.IsNullOrEmpty(Request("mod"))
                btnReporteRelacion.Enabled = Not String.IsNullOrEmpty(Request("mod"))
                For Each i In gvListaCategoria.Rows
                    CType(i.FindControl("lnkEliminar"), LinkButton).Visible = False
                Next
            End If
        End If
    End Sub

#End Region

#Region "Metodos o funciones"

    ''' <summary>
    ''' The grid is bound only when the query returns rows. Otherwise the grid is hidden and the
    ''' localized "lblNoExiste" message is shown in its place.
    ''' </summary>
    Private Sub LlenarDatosCategorias(ByVal idEmpresa As Integer)

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsCategoriaRiesgo = servicio.ConsultarCategorias(idEmpresa)
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaCategoria.Visible = False
            lblNoCategoria.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoCategoria.Visible = True
        Else
            gvListaCategoria.DataSource = ds
            gvListaCategoria.DataBind()
            gvListaCategoria.Visible = True
            lblNoCategoria.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only the first row of TblEstudio is read, so an unknown study id throws instead of leaving
    ''' the labels blank.
    ''' </summary>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)
        Dim dsEstudio As DsEstudio

        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = sistemaGestionRiesgos.CargarEstudio(idEstudio)
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblEstudio.Visible = True
        lblNombreEstudio.Visible = True

    End Sub

    ''' <summary>
    ''' The company name comes from the first TblEmpresa row, so the id must match an existing
    ''' company.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa

    End Sub

#End Region

    ''' <summary>
    ''' Each branch ends in Response.Redirect, which ends the request by default. The first redirect
    ''' reached wins, and the later ones in the same branch do not run.
    ''' </summary>
    Protected Sub gvListaCategoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCategoria.RowCommand
        Dim idElementoSGR As Integer
        Dim idUsuario As Integer
        Dim sesion As Sesion
        ' The session object must already hold the login data; the current user id is read before
        ' any command is handled.
        sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        idUsuario = sesion.IdUsuario
        Try
            If e.CommandName = "EDITAR" Then
                idElementoSGR = CInt(e.CommandArgument)
                ' When lblIdEstudio has text, this redirect runs first and carries mod=ar.
                ' Otherwise the presence of "mod" in the request decides which EditarCategoria URL
                ' is used.
                If lblIdEstudio.Text <> "" Then
                    idEstudio = CInt(lblIdEstudio.Text)
                    Response.Redirect("EditarCategoria.aspx?idCategoria=" & idElementoSGR & "&IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&" & _
                                      "idUsuario=" & Request("idUsuario") & "&mod=ar")
                End If
                If String.IsNullOrEmpty(Request("mod")) Then
                    Response.Redirect("EditarCategoria.aspx?idCategoria=" & idElementoSGR & "&IdEmpresa=" & idEmpresa & "&" & _
                                      "idUsuario=" & Request("idUsuario"))
                Else
                    Response.Redirect("EditarCategoria.aspx?idCategoria=" & idElementoSGR & "&IdEmpresa=" & idEmpresa & "&" & _
                      "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
                End If
            ElseIf e.CommandName = "ELIMINAR" Then
                ' CommandArgument must be numeric. CInt failures are not ExceptionLogicaNegocio,
                ' so they escape the Catch below.
                idElementoSGR = CInt(e.CommandArgument)
                Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                ' The user id is passed with the delete request. If the business layer raises
                ' ExceptionLogicaNegocio, no redirect happens and the error control shows the
                ' message.
                servicio.EliminarCategoria(idElementoSGR, idUsuario)
                ' After a successful delete, the page redirects to itself instead of rebinding.
                ' Page_Load then reloads the list from the query string it rebuilds here.
                If lblIdEstudio.Text <> "" Then
                    Response.Redirect("ListarCategorias.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&" & "idUsuario=" & Request("idUsuario") & "&mod=ar")
                End If
                If Not String.IsNullOrEmpty(Request("mod")) Then
                    Response.Redirect("ListarCategorias.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
                Else
                    Response.Redirect("ListarCategorias.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
                End If
            ElseIf e.CommandName = "VER RELACION" Then
                idElementoSGR = CInt(e.CommandArgument)
                If String.IsNullOrEmpty(Request("mod")) Then
                    Response.Redirect("ListarRelacionesCategoriaAmenaza.aspx?idCategoria=" & idElementoSGR & "&IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("ListarRelacionesCategoriaAmenaza.aspx?idCategoria=" & idElementoSGR & "&IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
                End If
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The page index must be set before DataBind so that the grid renders the requested page.
    ''' </summary>
    Protected Sub gvDatos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCategoria.PageIndexChanging
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' The full category list is fetched first, but it is bound only when no search is active.
        Dim ds As DsCategoriaRiesgo = servicio.ConsultarCategorias(idEmpresa)
        gvListaCategoria.PageIndex = e.NewPageIndex
        ' When both a search text and a criterion are present, the search is rerun, so paging
        ' stays inside the filtered results instead of the full list.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaCategoria.DataSource = ds
            gvListaCategoria.DataBind()
        End If
        ' Rebinding creates new rows, so delete-link visibility must be applied again.
        Me.Permisos()
    End Sub

    Protected Sub btnAgregarCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCategoria.Click
        ' As in RowCommand, a non-empty lblIdEstudio takes precedence, because Redirect stops the
        ' request before the "mod" check.
        If lblIdEstudio.Text <> "" Then
            Response.Redirect("EditarCategoria.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&" & "idUsuario=" & Request("idUsuario") & "&mod=ar")
        End If
        If String.IsNullOrEmpty(Request("mod")) Then
            Response.Redirect("EditarCategoria.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("EditarCategoria.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
        End If
    End Sub

#Region "Busqueda"

    ''' <summary>
    ''' The search rebinds the grid by the chosen criterion. A selection other than "codigo" or
    ''' "descripcion" rebinds nothing, but Permisos still runs over the existing rows.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsCategoriaRiesgo
        If rblCriterio.SelectedValue = "codigo" Then
            Dim codigo As Integer
            ' Text that is not an integer, such as "12a", shows the localized invalid-code message
            ' and leaves the grid as it was; the service is not called.
            If (Integer.TryParse(txtCriterio.Text, codigo)) Then
                codigo = CInt(txtCriterio.Text)
                ds = servicio.BuscarCategoriaPorIdentificador(codigo, idEmpresa)
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaCategoria.Visible = False
                    lblNoCategoria.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
                    lblNoCategoria.Visible = True
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaCategoria.DataSource = ds
                    gvListaCategoria.DataBind()
                    gvListaCategoria.Visible = True
                    lblNoCategoria.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                lblCodigoNoValido.Visible = True
                lblNoCategoria.Visible = False
            End If

        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim descripcion As String
            descripcion = txtCriterio.Text
            ' The description text is passed unchanged to the service, including an empty string.
            ds = servicio.BuscarCategoriaPorDescripcion(idEmpresa, descripcion)
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaCategoria.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoCategoria.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
                lblNoCategoria.Visible = True
                lblCodigoNoValido.Visible = False
            Else
                gvListaCategoria.DataSource = ds
                gvListaCategoria.DataBind()
                gvListaCategoria.Visible = True
                lblNoCategoria.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
        Me.Permisos()
    End Sub

#End Region

#Region "Reportes"

    ''' <summary>
    ''' The category report receives the company, user and study ids. The mod=ar flag is added only
    ''' when "mod" is present in the request.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        If String.IsNullOrEmpty(Request("mod")) Then
            Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteCategoriasRiesgo.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteCategoriasRiesgo.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
        End If
    End Sub

    ''' <summary>
    ''' This mirrors btnReporte_Click but targets the risk-threat relation report.
    ''' </summary>
    Protected Sub btnReporteRelacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteRelacion.Click
        If String.IsNullOrEmpty(Request("mod")) Then
            Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteRiesgoAmenaza.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteRiesgoAmenaza.aspx?IdEmpresa=" & idEmpresa & "&" & "idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
        End If
    End Sub

#End Region

#Region "Cargar Datos"

    ''' <summary>
    ''' Unlike the other handlers, this one reads idEmpresa directly from the request instead of the
    ''' page field. The Tabla value tells CargarDatos.aspx which data set to load.
    ''' </summary>
    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCargarDatos.Click
        Response.Redirect("CargarDatos.aspx?Tabla=CategoriaRiesgo&" & "IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub

#End Region

End Class
