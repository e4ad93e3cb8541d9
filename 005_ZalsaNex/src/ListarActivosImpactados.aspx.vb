Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


Partial Public Class ListarActivosImpactados
    Inherits BasePage

    ''' <summary>
    ''' Id of the threat study passed on to the edit, add and reload pages. A new page object is
    ''' built for every request, so this field is set again on each load from the query string or
    ''' from lblIdEstudioAmenaza.
    ''' </summary>
    Dim idEstudioAmenaza As Integer

    ''' <summary>
    ''' On the first request, reads the ids from the query string into labels, which keep them
    ''' across postbacks. It then loads the asset list and company name, sets up the master page
    ''' menu for the chosen mode, and applies the profile restrictions. On every request it restores
    ''' idEstudioAmenaza from its label.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Hidden at the start of each request so a business error shown earlier does not stay on
        ' screen after the next postback.
        ucErroresLN.Visible = False
        If Not Page.IsPostBack Then
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                ' The query value is converted to Integer here. A missing value leaves the field
                ' at 0.
                idEstudioAmenaza = Request("IdEstudioAmenaza")
            End If
            lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")

            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosActivos(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
            End If

            lblIdEmpresa.Text = Request("IdEmpresa")
            Dim ENC As EncabezadoAudap = Me.Master
            ' Request lookups ignore the case of keys, so "idEmpresa" and "IdEmpresa" read the
            ' same value. This same suffix is passed to both the menu and the breadcrumb.
            Dim idProceso As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' Without a "mod" value, the page runs at company level: the study labels are hidden
            ' and study id 0 goes to the menu. With "mod", it runs inside a study.
            If String.IsNullOrEmpty(Request("mod")) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                ENC.CargarMenu("0403", 8, idProceso, 0, Request("idEmpresa"))
                ENC.RutaPagina("0403020206", idProceso)
            Else
                obtenerNombreEstudio(Request("idEstudio"))
                ENC.CargarMenu("0404", 6, idProceso, Request("IdEstudio"), lblIdEmpresa.Text)
                ENC.RutaPagina("04040305", idProceso)
            End If
            ' Runs after LlenarDatosActivos so the delete links already exist in the bound rows
            ' when they are hidden.
            Me.Permisos()
        End If

        ' On postbacks the query string is not read again, so the label is the only source of the
        ' threat study id.
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = lblIdEstudioAmenaza.Text
        End If
    End Sub

    ''' <summary>
    ''' Only the first row of the first table returned for the user and company is checked.
    ''' Lider_del_equipo, Gestor_de_empresa and the raw profile ids 6 and 17 lose adding, bulk
    ''' loading and deleting. Consultor loses deleting, and can add only inside a study. Any other
    ''' profile keeps every control as the markup defines it. The method acts on the rows bound at
    ''' the time it runs, so it must be called again after every DataBind.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuarios As New DaoUsuario
        Dim dsforms As DataSet
        dsforms = daoUsuarios.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        If dsforms.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo OrElse dsforms.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa OrElse dsforms.Tables(0).Rows(0).Item("idPerfil") = 6 OrElse dsforms.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            btnAgregarActivo.Enabled = False
            btnCargarDatos.Enabled = False
            For Each row As GridViewRow In gvListaActivo.Rows
                DirectCast(row.FindControl("lnkEliminar"), LinkButton).Visible = False

            Next
        ElseIf dsforms.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            ' A Consultor can add assets only when "mod" is present, that is, when working inside
            ' a study.
            btnAgregarActivo.Enabled = If(String.IsNullOrEmpty(Request("mod")), False, True)
            For Each row As GridViewRow In gvListaActivo.Rows
                DirectCast(row.FindControl("lnkEliminar"), LinkButton).Visible = False

            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with every asset of the company, or shows the "does not exist" message when
    ''' there are none.
    ''' </summary>
    Private Sub LlenarDatosActivos(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsListaActivo As DsActivoImpactado = servicio.ConsultarActivos(idEmpresa)

        For Each filaActivo As DsActivoImpactado.TblActivoImpactadoRow In dsListaActivo.TblActivoImpactado
            ' Builds the display text from the resource currency symbol and FormatNumber with two
            ' decimals. For example, with a "$" symbol and an en-US culture, 1234.5 becomes
            ' "$1,234.50".
            filaActivo.valorActivoS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) & FormatNumber(filaActivo.valorActivo, 2)
        Next

        If dsListaActivo.Tables(0).Rows.Count <= 0 Then
            gvListaActivo.Visible = False
            lblNoActivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoActivo.Visible = True
        Else
            gvListaActivo.DataSource = dsListaActivo
            gvListaActivo.DataBind()

            gvListaActivo.Visible = True
            lblNoActivo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The grid's data source is not kept between requests, so every page change queries the assets
    ''' again and rebinds.
    ''' </summary>
    Protected Sub gvListaActivo_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaActivo.PageIndexChanging
        Dim IdEmpresa As Integer
        IdEmpresa = Request("IdEmpresa")
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsActivo As DsActivoImpactado = servicio.ConsultarActivos(IdEmpresa)


        For Each filaActivo As DsActivoImpactado.TblActivoImpactadoRow In dsActivo.TblActivoImpactado
            filaActivo.valorActivoS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) & FormatNumber(filaActivo.valorActivo, 2)
        Next

        gvListaActivo.PageIndex = e.NewPageIndex
        ' When a search term and a criterion are both set, the search handler rebinds with the
        ' filtered results. This keeps the filter while paging. Otherwise the full list is bound.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaActivo.DataSource = dsActivo
            gvListaActivo.DataBind()
        End If

        ' Rebinding recreates the rows and their delete links, so the profile restrictions are
        ' applied again.
        Permisos()
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row, so at least one company row must come back for the
        ' given id.
        lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Used only in study mode. It hides the report and bulk-load buttons, shows the study labels,
    ''' and fills in the name from the first row of the loaded study.
    ''' </summary>
    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        btnReporte.Visible = False
        btnCargarDatos.Visible = False
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        Dim SGR1 As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio
        estudio = SGR1.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
    End Sub

    Protected Sub gvListaActivo_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaActivo.RowCommand
        Dim vmod As String = ""

        ' The "mod" flag is passed on to the next page so it keeps the same mode.
        If Not String.IsNullOrEmpty(Request("mod")) Then
            vmod = "&mod=" & Request("mod")
        End If

        Try
            If e.CommandName = "EDITAR" Then
                ' Response.Redirect ends the response by default. So the first URL, which includes
                ' the threat study id, is used when the label holds a nonzero id, and the second
                ' one otherwise.
                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then

                    Response.Redirect("EditarActivo.aspx?IdActivo=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
                End If
                Response.Redirect("EditarActivo.aspx?IdActivo=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
            ElseIf e.CommandName = "ELIMINAR" Then
                Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                ' The command argument is the asset id. After a deletion the page redirects to
                ' itself with the same parameters, which reloads the list.
                servicio.EliminarActivo(e.CommandArgument)

                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                    Response.Redirect("ListarActivosImpactados.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
                End If
                Response.Redirect("ListarActivosImpactados.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
            End If

        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught. Its messages are shown in the error control
            ' and the page stays as it is.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    Protected Sub btnAgregarActivo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarActivo.Click

        Dim vmod As String = ""

        If Not String.IsNullOrEmpty(Request("mod")) Then
            vmod = "&mod=" & Request("mod")
        End If

        ' Same choice as in the row edit command: the threat study id is added only when the label
        ' holds a nonzero value.
        If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
            Response.Redirect("EditarActivo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
        End If
        Response.Redirect("EditarActivo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
    End Sub

    ''' <summary>
    ''' Filters the company's assets by numeric code or by description, depending on the selected
    ''' radio option. The grid, the no-results label and the invalid-code label are set so only one
    ''' of them shows. If neither option is selected, nothing changes.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim IdEmpresa As Integer = Request("IdEmpresa")
        Dim codigoActivo As Integer
        Dim dsActivo As DsActivoImpactado

        If rblCriterio.SelectedValue = "codigo" Then

            ' Text that is not an integer, such as "12a", skips the service call and shows the
            ' invalid-code message instead.
            If Integer.TryParse(txtCriterio.Text, codigoActivo) Then
                codigoActivo = txtCriterio.Text
                dsActivo = servicio.BuscarActivoPorIdentificador(codigoActivo, IdEmpresa)

                For Each filaActivo As DsActivoImpactado.TblActivoImpactadoRow In dsActivo.TblActivoImpactado
                    filaActivo.valorActivoS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) & FormatNumber(filaActivo.valorActivo, 2)
                Next

                ' An empty result hides the grid and shows the same "does not exist" message as
                ' the full list.
                If dsActivo.Tables(0).Rows.Count <= 0 Then
                    gvListaActivo.Visible = False
                    lblNoActivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoActivo.Visible = True
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaActivo.DataSource = dsActivo
                    gvListaActivo.DataBind()
                    ' Called after binding the search results so the delete links in the new rows
                    ' follow the profile rules.
                    Permisos()
                    gvListaActivo.Visible = True
                    lblNoActivo.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaActivo.Visible = False
                lblNoActivo.Visible = False
            End If

        Else
            If rblCriterio.SelectedValue = "nombre" Then

                Dim nombreActivo As String = txtCriterio.Text
                ' The whole text box value is sent as the description to search for.
                dsActivo = servicio.BuscarActivoPorDescripcion(IdEmpresa, nombreActivo)

                For Each filaActivo As DsActivoImpactado.TblActivoImpactadoRow In dsActivo.TblActivoImpactado
                    filaActivo.valorActivoS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) & FormatNumber(filaActivo.valorActivo, 2)
                Next

                If dsActivo.Tables(0).Rows.Count <= 0 Then
                    gvListaActivo.Visible = False
                    lblCodigoNoValido.Visible = False
                    lblNoActivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoActivo.Visible = True
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaActivo.DataSource = dsActivo
                    gvListaActivo.DataBind()
                    Permisos()
                    gvListaActivo.Visible = True
                    lblNoActivo.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            End If
        End If
    End Sub


    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCargarDatos.Click
        ' Opens the bulk-load page for the asset table. Only the company, study and user ids are
        ' passed, not "mod" or the threat study id.
        Response.Redirect("CargarDatos.aspx?Tabla=ActivoImpactado&IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub gvListaActivo_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaActivo.RowDataBound

    End Sub
    Private Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim vmod As String = ""

        If Not String.IsNullOrEmpty(Request("mod")) Then
            vmod = "&mod=" & Request("mod")
        End If

        ' The report page gets the same ids plus the "mod" flag. The path is relative to this
        ' page's folder.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteActivoImpactado.aspx?IdEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & vmod)
    End Sub

End Class
