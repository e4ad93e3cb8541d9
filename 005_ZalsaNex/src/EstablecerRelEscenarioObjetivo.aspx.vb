Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Partial Class EstablecerRelEscenarioObjetivo
    Inherits BasePage

    ''' <summary>
    ''' Page fields are rebuilt on every request and do not survive postbacks themselves; Page_Load
    ''' restores them from the hidden ID labels so that later event handlers such as
    ''' gvListaObjetivo_RowCommand can read them.
    ''' </summary>
    Private idEscenario As Integer
    Private idEstudioEscenario As Integer
    Private idEstudio As Integer

    ''' <summary>
    ''' On first load, reads the company, scenario, studio-scenario and study IDs from the query
    ''' string, fills the objective grid and the name labels, copies the IDs into labels, and builds
    ''' the master menu and breadcrumb. On every request, including postbacks, it then reloads the
    ''' fields from those labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosObjetivos(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
            End If

            If Not IsNothing(Request("IdEscenario")) Then
                CargarNombreEscenario(Request("IdEscenario"))
                idEscenario = Request("IdEscenario")
            End If

            ' This runs after the IdEscenario block, so when both parameters are present the
            ' scenario resolved from IdEstudioEscenario replaces the one taken from IdEscenario.
            If Not IsNothing(Request("IdEstudioEscenario")) Then
                idEstudioEscenario = Request("IdEstudioEscenario")
                ObtenerIdEscenario(idEstudioEscenario)
            End If

            If Not String.IsNullOrEmpty(Request.Params("IdEstudio")) Then
                idEstudio = Request.Params("IdEstudio")
                ObtenerTipoEscenarioPorIdEstudio(Request("IdEstudio"))
            End If
            ' The labels keep the raw query values across postbacks through view state; an absent
            ' parameter leaves the label empty, and the checks further down then skip that field.
            lblIdEstudio.Text = Request("IdEstudio")
            lblIdEscenario.Text = Request("IdEscenario")
            lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")

            Dim master As EncabezadoAudap = Me.Master
            ' The same query string is passed to both the menu and the breadcrumb. Missing values
            ' become empty strings, for example "?idEmpresa=7&idUsuario=&idEstudio=".
            Dim psParam As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            Dim sModulo As String = ""
            If Not String.IsNullOrEmpty(Request("modulo")) Then
                sModulo = Request("modulo")
            End If

            ' The modulo parameter chooses which menu section and breadcrumb path are shown. Only
            ' the "AR" and "e-4" cases pass the study ID to CargarMenu; the default case passes 0.
            Select Case sModulo
                Case "AR"
                    master.CargarMenu("0404", 8, psParam, Request("idEstudio"), Request("idEmpresa"))
                    master.RutaPagina("0404010102", psParam)
                Case "e-4"
                    master.CargarMenu("0404", 6, psParam, Request("idEstudio"), Request("idEmpresa"))
                    master.RutaPagina("04040405", psParam)
                Case Else
                    master.CargarMenu("0403", 8, psParam, 0, Request("idEmpresa"))
                    master.RutaPagina("0403020201", psParam)
            End Select
            Permisos()
        End If

        If lblIdEscenario.Text <> "" Then
            idEscenario = lblIdEscenario.Text
        End If

        ' This repeats on postbacks so that idEscenario is again resolved from the studio-scenario
        ' record before any grid command uses it.
        If lblIdEstudioEscenario.Text <> "" Then
            idEstudioEscenario = lblIdEstudioEscenario.Text
            ObtenerIdEscenario(idEstudioEscenario)
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

        ' The redirect in gvListaObjetivo_RowCommand adds "Exito=1". Request lookups ignore case,
        ' so that parameter matches "exito" here and the success message appears after the reload.
        If Not IsNothing(Request("exito")) Then
            lblRelacionExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblRelacionExito"))
            lblRelacionExito.Visible = "true"
        End If
    End Sub

    ''' <summary>
    ''' Hides grid column 2 for certain user profiles. It is called again after each page change so
    ''' the rule still holds after rebinding.
    ''' </summary>
    Private Sub Permisos()
        Dim objNegPermisos As New DaoUsuario
        Dim dats As DataSet
        Dim perfil As Object
        dats = objNegPermisos.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("IdEmpresa"), 0)

        ' Only the first row of the profile query is read. An empty result raises an exception at
        ' Rows(0).
        perfil = dats.Tables(0).Rows(0).Item("idPerfil")

        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            gvListaObjetivo.Columns(2).Visible = False
        End If
    End Sub

    Private Sub LlenarDatosObjetivos(ByVal idEmpresa As Integer)
        Dim objNegConfig As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsObjetivo As DsObjetivoControl
        dsObjetivo = objNegConfig.ConsultarObjetivosControlPorEmpresa(idEmpresa)

        ' When a company has no objectives, the grid is hidden and a "does not exist" message is
        ' shown in its place.
        If dsObjetivo.Tables(0).Rows.Count <= 0 Then
            gvListaObjetivo.Visible = False

            lblNoObjetivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoObjetivo.Visible = True
        Else
            gvListaObjetivo.DataSource = dsObjetivo
            gvListaObjetivo.DataBind()
            gvListaObjetivo.Visible = True
            lblNoObjetivo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Expects the scenario to exist. Row 0 of TblEscenario is read directly, and its description
    ''' gets a ": " prefix so it can follow a caption.
    ''' </summary>
    Private Sub CargarNombreEscenario(ByVal idEscenarioCargar As Integer)
        Dim objNegConfig As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsEscenario As DsEscenario
        dsEscenario = objNegConfig.CargarEscenario(idEscenarioCargar)

        lblDescripcionEscenario.Text = ":  " & dsEscenario.TblEscenario(0).descripcionEscenario
    End Sub

    ''' <summary>
    ''' Creates a link between the current scenario and the objective whose ID arrives as the
    ''' command argument. It then redirects back to this page so the page reloads with the success
    ''' flag.
    ''' </summary>
    Protected Sub gvListaObjetivo_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaObjetivo.RowCommand
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim dsEscenarioObjetivo As New DsEscenarioObjetivo
        ' The one-row dataset is created before the command name is checked. It is only sent to
        ' the service inside the "ESTABLECER RELACION" branch.
        dsEscenarioObjetivo.TblEscenarioObjetivo.AddTblEscenarioObjetivoRow(dsEscenarioObjetivo.TblEscenarioObjetivo.NewTblEscenarioObjetivoRow)
        Try
            If e.CommandName = "ESTABLECER RELACION" Then
                Dim index As Integer = CInt(e.CommandArgument)

                ' An ID of 0 marks the row as new. idEscenario comes from Page_Load, which already
                ' ran during this postback.
                dsEscenarioObjetivo.TblEscenarioObjetivo(0).idEscenarioObjetivo = 0
                dsEscenarioObjetivo.TblEscenarioObjetivo(0).idEscenario = idEscenario
                dsEscenarioObjetivo.TblEscenarioObjetivo(0).idObjetivo = index

                Dim objNegConfig As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                objNegConfig.EstablecerRelacionEscenarioObjetivo(dsEscenarioObjetivo)

                Dim Exito As Integer = 1
                ' If the parameter is absent, CInt(Nothing) gives 0. The If below treats 0 as
                ' False and any other value as True. For example, IdEstudioEscenario=12 takes the
                ' first redirect.
                Dim idEstuEsc As Integer = CInt(Request("IdEstudioEscenario"))
                Dim psText As String = ""
                If Not String.IsNullOrEmpty(Request("modulo")) Then
                    psText = "&modulo=" & Request("modulo")
                End If
                If idEstuEsc Then
                    ' Response.Redirect ends the request by throwing ThreadAbortException. The
                    ' Catch below only handles ExceptionLogicaNegocio, so it does not intercept
                    ' that exception.
                    Response.Redirect("EstablecerRelEscenarioObjetivo.aspx?IdEstudioEscenario=" & idEstuEsc & "&IdEmpresa=" & idEmpresa & "&Exito=" & Exito & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & psText)
                ElseIf lblIdEstudio.Text <> "" Then
                    ' When the stored study ID is something other than "0", the redirect uses the
                    ' idEstudio field. Otherwise, the raw idEstudio value from the request is
                    ' passed on.
                    If lblIdEstudio.Text <> "0" Then
                        Response.Redirect("EstablecerRelEscenarioObjetivo.aspx?IdEmpresa=" & idEmpresa & "&IdEscenario=" & idEscenario & "&IdEstudio=" & idEstudio & "&Exito=" & Exito & "&idUsuario=" & Request("idUsuario") & psText)
                    Else
                        Response.Redirect("EstablecerRelEscenarioObjetivo.aspx?IdEscenario=" & idEscenario & "&IdEmpresa=" & idEmpresa & "&Exito=" & Exito & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & psText)
                    End If
                Else
                    Response.Redirect("EstablecerRelEscenarioObjetivo.aspx?IdEscenario=" & idEscenario & "&IdEmpresa=" & idEmpresa & "&Exito=" & Exito & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & psText)
                End If

            End If
        Catch exl As ExceptionLogicaNegocio
            ' A business-rule failure does not redirect. It shows the errors on the current page
            ' and hides any earlier success message.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exl)
            lblRelacionExito.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Moves the grid to the requested page. If a search criterion is active, the search runs again
    ''' so paging stays within the filtered results; otherwise the full company list is bound.
    ''' </summary>
    Protected Sub gvListaObjetivo_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaObjetivo.PageIndexChanging
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim objNegConfig As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsObjetivo As DsObjetivoControl = objNegConfig.ConsultarObjetivosControlPorEmpresa(idEmpresa)

        gvListaObjetivo.PageIndex = e.NewPageIndex
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaObjetivo.DataSource = dsObjetivo
            gvListaObjetivo.DataBind()
        End If
        Permisos()
    End Sub

    ''' <summary>
    ''' Maps a studio-scenario record to its scenario. Row 0 is read, the idEscenario field is
    ''' overwritten, and the scenario name label is refreshed.
    ''' </summary>
    Private Sub ObtenerIdEscenario(ByVal idEstudioEscenario As Integer)
        Dim objNegSGR As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim dsEstudioEscenario As DsEstudioEscenario
        dsEstudioEscenario = objNegSGR.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        idEscenario = dsEstudioEscenario.TblEstudioEscenario(0).idEscenario

        CargarNombreEscenario(idEscenario)
    End Sub

    ''' <summary>
    ''' Row 0 of TblEmpresa is read directly, so the company must exist.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim objNegConfig As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = objNegConfig.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Private Sub ObtenerTipoEscenarioPorIdEstudio(ByVal idEstudio As Integer)
        Dim objNegSgr As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio
        dsEstudio = objNegSgr.CargarEstudio(idEstudio)
    End Sub

    ''' <summary>
    ''' Filters the grid by the criterion chosen in rblCriterio. If neither "codigo" nor
    ''' "descripcion" is selected, nothing on the page changes.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click

        Dim daoObjetivoControl As IDaoObjetivoControl = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DaoObjetivoControl)
        Dim dsObjetivo As DsObjetivoControl

        ' A code search looks up a single objective by its numeric ID. Text that is not an integer
        ' shows the invalid-code message and hides the grid.
        If rblCriterio.SelectedValue = "codigo" Then
            Dim ret As Integer
            If Integer.TryParse(txtCriterio.Text, ret) Then

                ret = txtCriterio.Text
                dsObjetivo = daoObjetivoControl.ConsultarObjetivoControlPoridObjetivo(ret)
                ' A match only counts if it belongs to the company in the query string. For
                ' example, code 45 owned by company 3, searched while IdEmpresa=7, shows "does not
                ' exist".
                If dsObjetivo.Tables(0).Rows.Count <= 0 OrElse Not dsObjetivo.Tables(0).Rows(0)("idEmpresa").Equals(CInt(Request("IdEmpresa"))) Then
                    gvListaObjetivo.Visible = False

                    lblNoObjetivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoObjetivo.Visible = True
                Else
                    gvListaObjetivo.DataSource = dsObjetivo
                    gvListaObjetivo.DataBind()
                    gvListaObjetivo.Visible = True
                    lblNoObjetivo.Visible = False
                    lblCodigoNoValido.Visible = False
                End If

            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaObjetivo.Visible = False
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim vValor As String
            vValor = txtCriterio.Text

            ' A description search is scoped to the current company by the data-access call
            ' itself, so no ownership check follows.
            dsObjetivo = daoObjetivoControl.ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(Request("IdEmpresa"), vValor)
            If dsObjetivo.Tables(0).Rows.Count <= 0 Then
                gvListaObjetivo.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoObjetivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoObjetivo.Visible = True
                lblCodigoNoValido.Visible = False
            Else
                gvListaObjetivo.DataSource = dsObjetivo
                gvListaObjetivo.DataBind()
                gvListaObjetivo.Visible = True
                lblNoObjetivo.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If

    End Sub

End Class
