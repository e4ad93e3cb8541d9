Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Resources
Imports System.Web.UI.WebControls
''' <summary>
''' Web page that lists a company's threats (amenazas) in a paged grid, lets the user search them by
''' code or description, and sends the user to edit, delete, relationship, report and bulk-load
''' pages. On the first request Page_Load copies the query-string ids into hidden labels, binds the
''' grid, loads the company name, builds the header menu and applies profile-based permissions.
''' Later postbacks rebuild the idEmpresa and idEstudioCategoria fields from those labels, and the
''' event handlers read them. Each handler that rebinds the grid calls Permisos again, so the delete
''' links stay hidden for restricted profiles.
''' </summary>
Public Class ListarAmenazas
    Inherits BasePage
    ''' <summary>
    ''' Page fields do not survive a postback, so this field and idEstudioCategoria are reassigned
    ''' from the label text at the end of every Page_Load, before any event handler runs.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudioCategoria As Integer
    Dim idEstudio As Integer
    Dim idCategoria As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' The labels keep these ids in view state across postbacks; the handlers read the
            ' labels rather than the query string.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            'debe tener IdEstudio
            If Not String.IsNullOrEmpty(Request("idEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If

            ' When a study-category id is present it must be numeric for CInt. Its lookup then
            ' replaces the idEstudio just read with the study stored for that category.
            If Not IsNothing(Request.Params("IdEstudioCategoria")) Then
                idEstudioCategoria = CInt(Request.Params("IdEstudioCategoria"))
                lblIdEstudioCategoria.Text = idEstudioCategoria
                ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(idEstudioCategoria)
                idEstudio = lblIdEstudio.Text
                idCategoria = lblIdCategoriaRiesgo.Text
                ' This puts back the raw query-string text after lblIdEstudioCategoria was set
                ' from the converted integer.
                lblIdEstudioCategoria.Text = Request("IdEstudioCategoria")
            End If
            LlenarDatosAmenazas(lblIdEmpresa.Text)
            CargarNombreEmpresa(lblIdEmpresa.Text)
            Dim encabezado As EncabezadoAudap = Master
            Dim ruta As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' Without "mod" the standard menu "0403" is loaded. With mod=ar the "0404" codes are
            ' used and the data-load and report buttons are hidden. Any other mod value passes
            ' empty menu codes.
            If String.IsNullOrEmpty(Request("mod")) Then
                encabezado.CargarMenu("0403", 8, ruta, 0, lblIdEmpresa.Text)
                encabezado.RutaPagina("0403020203", ruta)
            Else
                encabezado.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, ruta, lblIdEstudio.Text, lblIdEmpresa.Text)
                encabezado.RutaPagina(IIf(Request("mod") = "ar", "04040304", ""), ruta)
                btnCargarDatos.Visible = False
                btnReporte.Visible = False
                btnReporteRelacion.Visible = False
            End If
            Me.Permisos()
        End If
        ' These run on every request, including postbacks, so the fields hold the ids that were
        ' saved in the labels on the first load.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdEstudioCategoria.Text <> "" Then
            idEstudioCategoria = lblIdEstudioCategoria.Text
        End If
    End Sub
    ''' <summary>
    ''' Reads the current user's profile for this company from the first row of the result, so that
    ''' result must have at least one row. Profiles not matched below keep the default button
    ''' states.
    ''' </summary>
    Private Sub Permisos()
        Dim objUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim objSesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim ds As DataSet = objUsuario.PerfilUsuario(objSesion.IdUsuario, lblIdEmpresa.Text, 0)
        Select Case ds.Tables(0).Rows(0)("idPerfil")
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17 ' Administrador de Seguridad, Director Estudio, Jefe Estudio, Equipo Cliente
                btnAgregarAmenaza.Enabled = False
                btnCargarDatos.Enabled = False
                ' btnAgregarAmenaza was just disabled, so this also turns off the relationship
                ' report when it was enabled.
                If btnReporteRelacion.Enabled Then
                    btnReporteRelacion.Enabled = btnAgregarAmenaza.Enabled
                End If
                ' Hides the delete link in each row that is currently bound. Any later rebind
                ' recreates the rows, which is why the paging and search handlers call Permisos
                ' again.
                For Each Fila As GridViewRow In gvListaAmenaza.Rows
                    Dim ibtnEliminar As LinkButton = Fila.FindControl("lnkEliminar")
                    ibtnEliminar.Visible = False
                Next
                'Lider Equipo
            Case Sesion.perfilEnum.Consultor
                ' A consultant can load data, add threats or see the relationship report only when
                ' the page was opened with a "mod" value.
                btnCargarDatos.Enabled = (Not String.IsNullOrEmpty(Request("mod")))
                btnAgregarAmenaza.Enabled = (Not String.IsNullOrEmpty(Request("mod")))
                btnReporteRelacion.Enabled = (Not String.IsNullOrEmpty(Request("mod")))
                For Each Fila As GridViewRow In gvListaAmenaza.Rows
                    Dim ibtnEliminar As LinkButton = Fila.FindControl("lnkEliminar")
                    ibtnEliminar.Visible = False
                Next

        End Select

    End Sub
    ''' <summary>
    ''' Binds the grid only when the company has at least one threat. With zero rows the grid is
    ''' hidden and the localized "lblNoExiste" message is shown instead.
    ''' </summary>
    Private Sub LlenarDatosAmenazas(ByVal idEmpresa As Integer)
        Dim objAmenaza As Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsAmenaza As DsAmenaza = objAmenaza.ConsultarAmenazas(idEmpresa)
        If dsAmenaza.Tables(0).Rows.Count > 0 Then
            gvListaAmenaza.DataSource = dsAmenaza
            gvListaAmenaza.DataBind()
            gvListaAmenaza.Visible = True
            Me.lblNoAmenaza.Visible = False
        Else
            Me.gvListaAmenaza.Visible = False
            Me.lblNoAmenaza.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblNoAmenaza.Visible = True
        End If
    End Sub
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim objAmenaza As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = objAmenaza.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row, so the company id must match an existing company.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Uses the first row of the lookup to fill the study and risk-category labels. Page_Load then
    ''' converts those labels to integers.
    ''' </summary>
    Public Sub ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(ByVal idEstudioCategoria As Integer)
        Dim objsistemaRiesgo As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsriesgo As DsRiesgoAmenazaEstudio = objsistemaRiesgo.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(idEstudioCategoria)
        Me.lblIdEstudio.Text = dsriesgo.TblRiesgoAmenazaEstudio.Item(0).idEstudio
        Me.lblIdCategoriaRiesgo.Text = dsriesgo.TblRiesgoAmenazaEstudio.Item(0).idCategoriaRiesgo
    End Sub
    Protected Sub gvListaAmenaza_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAmenaza.RowCommand
        Dim idAmenaza As Integer
        Dim objSesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim idUsuario As Integer = objSesion.IdUsuario
        Try
            Dim mod1 As String = ""
            If Not String.IsNullOrEmpty(Request("mod")) Then
                mod1 = "&mod=" & Request("mod")
            End If
            ' CommandArgument carries the threat id of the clicked row. Each target URL includes
            ' IdEstudioCategoria only when this page was opened with one, and always passes "mod"
            ' on.
            If e.CommandName = "EDITAR" Then
                idAmenaza = e.CommandArgument
                If lblIdEstudioCategoria.Text <> "" Then
                    Response.Redirect("EditarAmenaza.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioCategoria=" & idEstudioCategoria & "&IdAmenaza=" & idAmenaza & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
                Else
                    Response.Redirect("EditarAmenaza.aspx?idAmenaza=" & idAmenaza & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
                End If
            ElseIf e.CommandName = "ELIMINAR" Then
                idAmenaza = e.CommandArgument
                Dim objAmenaza As Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                objAmenaza.EliminarAmenaza(idAmenaza, idUsuario)
                If lblIdEstudioCategoria.Text <> "" Then
                    Response.Redirect("ListarAmenazas.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioCategoria=" & idEstudioCategoria & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
                Else
                    Response.Redirect("ListarAmenazas.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
                End If
            ElseIf e.CommandName = "VER RELACION" Then
                idAmenaza = e.CommandArgument
                If lblIdEstudioCategoria.Text <> "" Then
                    Response.Redirect("ListarRelacionesAmenazaControl.aspx?idAmenaza=" & idAmenaza & "&IdEmpresa=" & idEmpresa & "&IdEstudioCategoria=" & idEstudioCategoria & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
                Else
                    Response.Redirect("ListarRelacionesAmenazaControl.aspx?idAmenaza=" & idAmenaza & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
                End If
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    Protected Sub gvListaAmenaza_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaAmenaza.PageIndexChanging
        ' The form posts back to its own URL, so the query string still carries IdEmpresa during
        ' paging.
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim objAmenaza As Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsAmenaza As DsAmenaza = objAmenaza.ConsultarAmenazas(idEmpresa)
        gvListaAmenaza.PageIndex = e.NewPageIndex
        ' When a search criterion and a search mode are both set, the search is run again so the
        ' new page index applies to the filtered results. Otherwise the full list fetched above is
        ' bound.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaAmenaza.DataSource = dsAmenaza
            gvListaAmenaza.DataBind()
        End If
        ' Reapplies permissions because DataBind recreated the rows and their delete links.
        Permisos()
    End Sub
    Protected Sub btnAgregarAmenaza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarAmenaza.Click
        Dim mod1 As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod1 = "&mod=" & Request("mod")
        End If
        ' Response.Redirect ends the response, so the redirect after this block runs only when no
        ' study category is set.
        If lblIdEstudioCategoria.Text <> "" Then
            idEstudioCategoria = lblIdEstudioCategoria.Text
            Response.Redirect("EditarAmenaza.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioCategoria=" & idEstudioCategoria & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
        End If
        Response.Redirect("EditarAmenaza.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & mod1)
    End Sub
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim objAmenaza As Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsAmenaza As DsAmenaza
        ' Example: with mode "codigo", the text "12" searches threat 12 within idEmpresa, while
        ' "abc" fails TryParse and shows the invalid-code message. If no mode is selected, nothing
        ' is searched and only Permisos runs.
        If Me.rblCriterio.SelectedValue = "codigo" Then
            Dim idBuscarAmenaza As Integer
            If Integer.TryParse(Me.txtCriterio.Text, idBuscarAmenaza) Then
                idBuscarAmenaza = Me.txtCriterio.Text
                dsAmenaza = objAmenaza.BuscarAmenazaPorIdentificador(idBuscarAmenaza, idEmpresa)
                If dsAmenaza.Tables(0).Rows.Count > 0 Then
                    gvListaAmenaza.DataSource = dsAmenaza
                    gvListaAmenaza.DataBind()
                    gvListaAmenaza.Visible = True
                    Me.lblNoAmenaza.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                Else
                    Me.gvListaAmenaza.Visible = False
                    Me.lblNoAmenaza.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    Me.lblNoAmenaza.Visible = True
                End If
            Else
                Me.lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                Me.lblCodigoNoValido.Visible = True
                Me.gvListaAmenaza.Visible = False
            End If
        ElseIf Me.rblCriterio.SelectedValue = "descripcion" Then
            Dim buscarDescripcionAm As String = Me.txtCriterio.Text
            ' The typed text goes to the service unchanged. What kind of match it makes is decided
            ' by the service, not here.
            dsAmenaza = objAmenaza.BuscarAmenazaPorDescripcion(idEmpresa, buscarDescripcionAm)
            If dsAmenaza.Tables(0).Rows.Count > 0 Then
                gvListaAmenaza.DataSource = dsAmenaza
                gvListaAmenaza.DataBind()
                gvListaAmenaza.Visible = True
                Me.lblNoAmenaza.Visible = False
                Me.lblCodigoNoValido.Visible = False
            Else
                Me.gvListaAmenaza.Visible = False
                Me.lblCodigoNoValido.Visible = False
                Me.lblNoAmenaza.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                Me.lblNoAmenaza.Visible = True
                Me.lblCodigoNoValido.Visible = False
            End If
        End If
        Permisos()
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim mod1 As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod1 = "&mod=" & Request("mod")
        End If
        ' The study id comes from the current query string rather than from lblIdEstudio, so a
        ' study resolved from the category on the first load is not used here.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteAmenazas.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod1)
    End Sub

    Protected Sub btnReporteRelacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteRelacion.Click
        Dim mod1 As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod1 = "&mod=" & Request("mod")
        End If
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteAmenzaControl.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod1)
    End Sub

    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCargarDatos.Click
        ' Opens the bulk-load page for the threat table. Unlike the other navigation on this page,
        ' "mod" is not passed on.
        Response.Redirect("CargarDatos.aspx?Tabla=Amenaza&IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
