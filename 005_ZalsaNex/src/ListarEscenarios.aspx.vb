Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Data
Imports System.Web.HttpRequest
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

''' <summary>
''' Lists a company's scenarios in a grid, filtered by scenario type, and routes the user to edit,
''' delete, relation and report pages. It runs in two modes: when the query string has "modulo" the
''' type, study and menu come from the query string and the type selector is hidden; otherwise the
''' user picks the type from the drop-down. Type "4" is always loaded through the per-process query,
''' which also takes a study id. Company, type and study ids are kept in labels, so they survive
''' postbacks and every handler reads them from there. Permisos must run after each grid bind,
''' because it edits the rows that exist at that moment.
''' </summary>
Public Class ListarEscenarios
    Inherits BasePage

    ''' <summary>
    ''' idEstudio is an instance field, so it is reset on every request; the end of Page_Load
    ''' restores it from lblIdEstudio, and the redirect handlers rely on that.
    ''' </summary>
    Dim idEstudio, idTipoEstudio As Integer
#Region "Eventos Genéricos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Everything inside runs only on the first GET; on postbacks the labels and control state
        ' carry the values instead.
        If Not IsPostBack Then

            ' The company id is stored in lblIdEmpresa and later parsed with CInt by every
            ' handler, so it must be an integer or those calls throw.
            If Not IsNothing(Request("IdEmpresa")) Then

                lblIdEmpresa.Text = Request("IdEmpresa")

                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))

            End If

            If Not String.IsNullOrEmpty(Request.Params("IdEstudio")) Then

                idEstudio = CInt(Request("idEstudio"))

            End If

            ' The drop-down must be bound before SelectedValue is read; after binding it defaults
            ' to the first remaining item.
            LlenarTipoEscenario()
            ' The report buttons are enabled only for a positive type id; the same rule is applied
            ' again after each grid load and on every selection change.
            btnReporte.Enabled = CDbl(drpTipoEscenario.SelectedValue) > 0
            btnReporteRelacion.Enabled = btnReporte.Enabled
            If Not IsNothing(Request("modulo")) Then

                drpTipoEscenario.SelectedValue = Request("idTipoEscenario")
                btnReporte.Visible = False
                btnReporteRelacion.Visible = False

            End If

            ' From here on, lblIdTipoEscenario, not the drop-down, is the type that paging,
            ' search, add and the reports use.
            lblIdTipoEscenario.Text = drpTipoEscenario.SelectedValue

            If Not IsNothing(Request("modulo")) Then


                ' "4" goes through the per-process query with the study id; any other type is
                ' listed per company only.
                If Request("idTipoEscenario") = "4" Then
                    LlenarDatosEscenariosPorProceso(CInt(lblIdEmpresa.Text), CInt(lblIdTipoEscenario.Text), idEstudio)
                Else
                    LlenarDatosEscenarios(CInt(lblIdEmpresa.Text), CInt(lblIdTipoEscenario.Text))
                End If

                Dim oMaestro As EncabezadoAudap = CType(Master, EncabezadoAudap)
                ' In modulo mode the menu link repeats the company, user and study ids from the
                ' query string, so navigation stays inside the same study.
                Dim url As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

                oMaestro.CargarMenu("0404", 8, url, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                oMaestro.RutaPagina("0404010102", url)

                ' The type is fixed by the query string in this mode, so the selector, its labels
                ' and both report buttons are hidden.
                drpTipoEscenario.Visible = False
                lblTipo.Visible = False
                lblescenario.Visible = False
                lblAsterik.Visible = False
                btnReporte.Visible = False
                btnReporteRelacion.Visible = False

            Else

                If lblIdTipoEscenario.Text = "4" Then
                    LlenarDatosEscenariosPorProceso(CInt(lblIdEmpresa.Text), CInt(lblIdTipoEscenario.Text), idEstudio)
                Else
                    LlenarDatosEscenarios(CInt(lblIdEmpresa.Text), CInt(lblIdTipoEscenario.Text))
                End If

                Dim oMaestro As EncabezadoAudap = CType(Master, EncabezadoAudap)
                ' Outside modulo mode no study id is passed; the menu gets 0 for it.
                Dim url As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")

                oMaestro.CargarMenu("0403", 8, url, 0, CInt(lblIdEmpresa.Text))
                oMaestro.RutaPagina("0403020201", url)

                drpTipoEscenario.Visible = True
                lblTipo.Visible = True
                lblescenario.Visible = True
                lblAsterik.Visible = True

            End If

            ' When a study id is present the grid is loaded a second time through
            ' ObtenerTipoEscenarioPorIdEstudio, possibly with a different type, and the profile
            ' rules are applied to the new rows.
            If Not String.IsNullOrEmpty(Request.Params("IdEstudio")) Then

                idEstudio = CInt(Request.Params("IdEstudio"))

                ObtenerTipoEscenarioPorIdEstudio(CInt(Request("IdEstudio")))

                Permisos()

            End If
        End If

        ' Runs on postbacks too, so event handlers see the study id saved on the first load. If
        ' the label is empty, idEstudio stays 0.
        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If

    End Sub

    ''' <summary>
    ''' Fills the type drop-down with every audit type (a lookup by id 0) and then removes the item
    ''' whose value is 4, so that type cannot be picked here.
    ''' </summary>
    Public Sub LlenarTipoEscenario()
        Dim ds As DsTiposAuditoria
        Dim daoTipoEscenario As New AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
        ds = daoTipoEscenario.ConsultarTipoAuditoriaPorid(0)

        drpTipoEscenario.DataSource = ds.Tables(0)
        drpTipoEscenario.DataTextField = "nombreAuditoria"
        drpTipoEscenario.DataValueField = "idTipoEscenario"
        drpTipoEscenario.DataBind()

        ' Only the first match is removed. Exit For is needed because the loop bound was computed
        ' before RemoveAt shifted the items, so continuing would index past the end.
        For i As Integer = 0 To drpTipoEscenario.Items.Count - 1
            If CDbl(drpTipoEscenario.Items(i).Value) = 4.0 Then
                drpTipoEscenario.Items.RemoveAt(i)
                Exit For
            End If
        Next
    End Sub

#End Region

#Region "Codigo"

    ''' <summary>
    ''' Reads the session user's profile for the current company from the first row of the result,
    ''' so that query must return at least one row. For the listed profile ids it disables the add
    ''' and relation-report buttons and hides the delete link in the rows currently bound.
    ''' </summary>
    Private Sub Permisos()

        Dim daoUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

        Dim ds As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        Select Case ds.Tables(0).Rows(0).Item("idPerfil")

            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17, Sesion.perfilEnum.Consultor

                btnReporteRelacion.Enabled = False
                btnAgregarEscenario.Enabled = False

                ' Only rows that already exist are touched; a later DataBind recreates them with
                ' delete links visible, which is why callers invoke this again after each bind.
                For Each row As GridViewRow In gvListaEscenario.Rows

                    CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False

                Next

        End Select
    End Sub
    ''' <summary>
    ''' Loads the scenarios of one type for a company. An empty result hides the grid and shows the
    ''' localized "not found" text instead.
    ''' </summary>
    Private Sub LlenarDatosEscenarios(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer)


        Dim logicaNegocio As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim dsEscenario As DsEscenario

        dsEscenario = logicaNegocio.ConsultarEscenarios(idTipoEscenario, idEmpresa)

        If dsEscenario.Tables(0).Rows.Count <= 0 Then
            gvListaEscenario.Visible = False
            lblNoEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEscenario.Visible = True
        Else
            gvListaEscenario.DataSource = dsEscenario
            gvListaEscenario.DataBind()
            gvListaEscenario.Visible = True
            lblNoEscenario.Visible = False

            ' Profile rules run right after binding so they reach the new rows, and the report
            ' buttons are reevaluated from the drop-down.
            Permisos()
            btnReporte.Enabled = CDbl(drpTipoEscenario.SelectedValue) > 0
            btnReporteRelacion.Enabled = btnReporte.Enabled
        End If

    End Sub

    ''' <summary>
    ''' Same display logic as LlenarDatosEscenarios, but it queries by type, company and study.
    ''' Profile rules are not applied here; the callers on the first load apply them when a study id
    ''' is present.
    ''' </summary>
    Private Sub LlenarDatosEscenariosPorProceso(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer, ByVal idEstudio As Integer)


        Dim logicaNegocio As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim dsEscenario As DsEscenario

        dsEscenario = logicaNegocio.ConsultarEscenariosPorProceso(idTipoEscenario, idEmpresa, idEstudio)

        If dsEscenario.Tables(0).Rows.Count <= 0 Then
            gvListaEscenario.Visible = False
            lblNoEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEscenario.Visible = True
        Else
            gvListaEscenario.DataSource = dsEscenario
            gvListaEscenario.DataBind()
            gvListaEscenario.Visible = True
            lblNoEscenario.Visible = False
            btnReporte.Enabled = CDbl(drpTipoEscenario.SelectedValue) > 0
            btnReporteRelacion.Enabled = btnReporte.Enabled
        End If

    End Sub

    ''' <summary>
    ''' Shows the company name from the first row of the loaded company, so an unknown id raises an
    ''' indexing error instead of showing a blank name.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim empresaLogica As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim dtsEmpresa As DsEmpresa = empresaLogica.CargarEmpresa(IdEmpresa)

        lblNombreEmpresa.Text = dtsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' CommandArgument carries the scenario id of the clicked row. Every branch ends in a redirect
    ''' that rebuilds the query string for the current mode. Only ExceptionLogicaNegocio is caught
    ''' and shown, so other errors propagate.
    ''' </summary>
    Protected Sub gvListaEscenario_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEscenario.RowCommand

        Try
            If e.CommandName = "EDITAR" Then

                Dim idEscenario As Integer = CInt(e.CommandArgument)

                If Not IsNothing(Request("modulo")) Then

                    Response.Redirect("EditarEscenario.aspx?idEscenario=" & idEscenario & "&IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&idTipoEscenario=" & Request("idTipoEscenario") & "&idTipoAuditoria=" & Request("idTipoAuditoria"))

                Else
                    ' Outside modulo mode the current drop-down value is passed, so the edit page
                    ' knows which type the user was viewing.
                    Response.Redirect("EditarEscenario.aspx?idEscenario=" & idEscenario & "&IdEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idTipoEscenario=" & drpTipoEscenario.SelectedValue)

                End If

            ElseIf e.CommandName = "ELIMINAR" Then

                Dim idEscenario As Integer = CInt(e.CommandArgument)

                Dim logicaNegocio As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)

                ' After a successful delete the page redirects to itself, so the list is rebuilt
                ' through the first-load path of Page_Load and not rebound here.
                logicaNegocio.EliminarEscenario(idEscenario)
                If Not IsNothing(Request("modulo")) Then

                    ' idEstudio here is the value restored from lblIdEstudio during this postback;
                    ' for example, with the label at "12" the link gets IdEstudio=12.
                    Response.Redirect("ListarEscenarios.aspx?idEscenario=" & idEscenario & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&idTipoEscenario=" & Request("idTipoEscenario") & "&idTipoAuditoria=" & Request("idTipoAuditoria"))

                Else
                    Response.Redirect("ListarEscenarios.aspx?idEscenario=" & idEscenario & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idTipoEscenario=" & drpTipoEscenario.SelectedValue & "&idTipoAuditoria=" & Request("idTipoAuditoria"))

                End If


            ElseIf e.CommandName = "VER RELACION" Then
                Dim idEscenario As Integer = CInt(e.CommandArgument)
                If Not IsNothing(Request("modulo")) Then
                    Response.Redirect("ListarRelacionesEscenarioObjetivoControl.aspx?idEscenario=" & idEscenario & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
                Else
                    Response.Redirect("ListarRelacionesEscenarioObjetivoControl.aspx?idEscenario=" & idEscenario & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                End If

            End If

        Catch ex As ExceptionLogicaNegocio
            lblNoEscenario.Text = ex.Message
            lblNoEscenario.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Queries the rows again because the grid keeps no data source between requests; the type
    ''' label chooses the per-company or per-process query.
    ''' </summary>
    Protected Sub gvListaEscenario_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaEscenario.PageIndexChanging

        Dim logicaNegocio As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim dsEscenario As DsEscenario

        If lblIdTipoEscenario.Text <> "4" Then
            dsEscenario = logicaNegocio.ConsultarEscenarios(CInt(lblIdTipoEscenario.Text), CInt(lblIdEmpresa.Text))
        Else
            dsEscenario = logicaNegocio.ConsultarEscenariosPorProceso(CInt(lblIdTipoEscenario.Text), CInt(lblIdEmpresa.Text), CInt(Request("idEstudio")))
        End If

        gvListaEscenario.PageIndex = e.NewPageIndex
        ' With an active search, the search is rerun instead, so paging moves through the filtered
        ' rows and not the full list; the query above is then unused.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaEscenario.DataSource = dsEscenario
            gvListaEscenario.DataBind()
        End If
        ' Paging recreates the rows, so the profile rules must be applied again.
        Permisos()

    End Sub

    ''' <summary>
    ''' Searches within the stored type, either by numeric code or by description, depending on the
    ''' radio selection. With neither option selected nothing is queried and only the profile rules
    ''' run again.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim idTipoEscenario As Integer = CInt(lblIdTipoEscenario.Text)
        Dim logicaNegocio As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        ' The company id comes from the request here, not from lblIdEmpresa as in the other
        ' handlers.
        Dim idEmpresa As Integer = CInt(Request("IdEmpresa"))
        Dim dsEscenario As DsEscenario
        If rblCriterio.SelectedValue = "codigo" Then

            Dim codigoBuscado As Integer
            ' Non-numeric text such as "abc" shows the invalid-code message and leaves the grid as
            ' it was; "007" parses to 7 and is searched.
            If Int32.TryParse(txtCriterio.Text, codigoBuscado) Then
                codigoBuscado = CInt(txtCriterio.Text)
                dsEscenario = logicaNegocio.BuscarEscenarioPorIdentificador(codigoBuscado, idEmpresa, idTipoEscenario)

                If dsEscenario.Tables(0).Rows.Count <= 0 Then
                    gvListaEscenario.Visible = False
                    lblNoEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoEscenario.Visible = True
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaEscenario.DataSource = dsEscenario
                    gvListaEscenario.DataBind()
                    gvListaEscenario.Visible = True
                    lblNoEscenario.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                lblNoEscenario.Visible = False
            End If

        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim descripcion As String = txtCriterio.Text
            ' The description text is passed as entered, and an empty string is not blocked here.
            dsEscenario = logicaNegocio.BuscarEscenarioPorDescripcion(idEmpresa, descripcion, idTipoEscenario)
            If dsEscenario.Tables(0).Rows.Count <= 0 Then
                gvListaEscenario.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoEscenario.Visible = True
                lblCodigoNoValido.Visible = False
            Else
                gvListaEscenario.DataSource = dsEscenario
                gvListaEscenario.DataBind()
                gvListaEscenario.Visible = True
                lblNoEscenario.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
        Permisos()

    End Sub

#End Region

#Region "Eventos Botones"

    ''' <summary>
    ''' Opens the editor with no scenario id, carrying the stored type. In modulo mode it also
    ''' passes the study and modulo values, so the editor can return to the same study.
    ''' </summary>
    Protected Sub btnAgregarEscenario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarEscenario.Click


        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarEscenario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
        Else
            Response.Redirect("EditarEscenario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&idUsuario=" & Request("idUsuario"))

        End If

    End Sub

    ''' <summary>
    ''' In modulo mode the study id is taken from lblIdEstudio's text and not from the idEstudio
    ''' field.
    ''' </summary>
    Protected Sub btnReporteRelacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteRelacion.Click
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEscenarioObjetivo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
        Else
            Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEscenarioObjetivo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    ''' <summary>
    ''' The two branches differ only in modulo mode: type "4" passes the idEstudio field and other
    ''' types pass lblIdEstudio's text, which hold the same value once Page_Load has restored the
    ''' field. Outside modulo mode both branches build the same URL.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click

        If lblIdTipoEscenario.Text = "4" Then
            If Not IsNothing(Request("modulo")) Then
                Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEscenarios.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
            Else
                Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEscenarios.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&idUsuario=" & Request("idUsuario"))

            End If

        Else
            If Not IsNothing(Request("modulo")) Then
                Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEscenarios.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
            Else
                Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEscenarios.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdTipoEscenario=" & lblIdTipoEscenario.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the type and study labels for a study and then reloads the grid with them. In modulo
    ''' mode the type comes from the query string; otherwise it is the first row returned for the
    ''' drop-down's selected type, so that lookup must return a row.
    ''' </summary>
    Private Sub ObtenerTipoEscenarioPorIdEstudio(ByVal idEstudio As Integer)

        Dim logicaNegocio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim daoEscenario As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEscenarios
        Dim dsEscenario As DataSet = daoEscenario.ConsultarTipoEscenarioporTipoAuditoria(CInt(drpTipoEscenario.SelectedValue))
        Dim dsEstudio As DsEstudio = logicaNegocio.CargarEstudio(idEstudio)

        If Not IsNothing(Request("modulo")) Then
            lblIdTipoEscenario.Text = Request("idTipoEscenario")
        Else
            lblIdTipoEscenario.Text = CStr(dsEscenario.Tables(0).Rows(0)("idTipoEscenario"))
        End If


        ' Saving the study's type and id in labels keeps them across postbacks; lblIdEstudio is
        ' what the end of Page_Load reads on later requests.
        lblIdTipoEstudio.Text = CStr(dsEstudio.TblEstudio(0).idTipoEstudio)
        lblIdEstudio.Text = CStr(idEstudio)

        If lblIdTipoEscenario.Text = "4" Then
            LlenarDatosEscenariosPorProceso(CInt(lblIdEmpresa.Text), CInt(lblIdTipoEscenario.Text), idEstudio)
        Else
            LlenarDatosEscenarios(CInt(lblIdEmpresa.Text), CInt(lblIdTipoEscenario.Text))
        End If

    End Sub

    ''' <summary>
    ''' Hides the relation link in every data row. Header and footer rows are skipped because they
    ''' do not contain that control.
    ''' </summary>
    Protected Sub gvListaEscenario_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEscenario.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            CType(e.Row.FindControl("lnkVerRelacion"), LinkButton).Visible = False

        End If


    End Sub

    ''' <summary>
    ''' The label is updated before loading, so paging, search and the reports use the new type. An
    ''' empty value is mapped to 0 before CInt; for example, "" loads type 0. This path always uses
    ''' the per-company query, since value 4 has been removed from the list.
    ''' </summary>
    Private Sub drpTipoEscenario_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTipoEscenario.SelectedIndexChanged
        btnReporte.Enabled = CDbl(drpTipoEscenario.SelectedValue) > 0
        btnReporteRelacion.Enabled = btnReporte.Enabled
        lblIdTipoEscenario.Text = drpTipoEscenario.SelectedValue
        LlenarDatosEscenarios(CInt(lblIdEmpresa.Text), CInt(IIf(lblIdTipoEscenario.Text = "", 0, lblIdTipoEscenario.Text)))
        Permisos()
    End Sub

#End Region

End Class
