Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.Reportes.Alvozo
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ListarAgenteGenerador
    Inherits BasePage

    ''' <summary>
    ''' Shows a company's generating agents in a grid, with search by code or by description,
    ''' paging, and navigation to the add, edit and report pages. Page_Load reads the company and
    ''' threat-study ids from the query string on first load and keeps them in labels. On every
    ''' request it copies them back into the two fields, which the other handlers use to build
    ''' queries and redirect URLs. A non-empty "mod" parameter switches the page from company mode
    ''' to study mode, changing the menu, breadcrumb and study-name display. Permisos acts only on
    ''' rows already bound, so each handler that rebinds the grid calls it afterwards.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Stays 0 when IdEstudioAmenaza is absent, so the label then holds "0". That is why later
    ''' checks treat both "" and "0" as "no threat study".
    ''' </summary>
    Dim idEstudioAmenaza As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                idEstudioAmenaza = (Request("IdEstudioAmenaza"))
            End If
            ' The label keeps the value across postbacks, because page fields are rebuilt empty on
            ' each request.
            lblIdEstudioAmenaza.Text = idEstudioAmenaza

            If Not IsNothing(Request("IdEmpresa")) Then
                ' Binding happens before Permisos further down, so the delete links it hides
                ' already exist in the grid rows.
                LlenarDatosAgentes(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
            End If
            lblIdEmpresa.Text = Request("IdEmpresa")

            Dim maestra As EncabezadoAudap
            maestra = CType(Me.Master, EncabezadoAudap)
            ' Query string passed to the master page's menu and breadcrumb. For example,
            ' idEmpresa=5, idEstudio=12 and idUsuario=3 give
            ' "?idEmpresa=5&idEstudio=12&idUsuario=3".
            Dim url As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            ' Without "mod" the page runs in company mode under menu "0403" with study id 0. With
            ' "mod" it runs in study mode under "0404" and shows the study name.
            If String.IsNullOrEmpty(Request("mod")) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                btnReporte.Visible = False
                maestra.CargarMenu("0403", 8, url, 0, Request("idEmpresa"))
                maestra.RutaPagina("0403020207", url)
            Else
                Me.obtenerNombreEstudio(Request("idEstudio"))
                maestra.CargarMenu("0404", 6, url, Request("IdEstudio"), lblIdEmpresa.Text)
                maestra.RutaPagina("04040305", url)
            End If


            Permisos()

        End If

        ' Runs on postbacks too, so RowCommand, paging and search see the ids saved during the
        ' first load.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If

    End Sub

    ''' <summary>
    ''' Looks up the user's profile for this company and restricts adding and deleting. It reads row
    ''' 0, so the query must return at least one row.
    ''' </summary>
    Private Sub Permisos()

        Dim daoUsuario As New DaoUsuario
        Dim dtsUsuario As DataSet
        dtsUsuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Dim idPerfil As Object = dtsUsuario.Tables(0).Rows(0)("idPerfil")

        ' Profiles in this group can never add, and they lose the delete link on every row
        ' currently in the grid.
        If (idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17) Then
            btnAgregarAgente.Enabled = False

            For Each dtr As GridViewRow In gvListaAgentes.Rows
                CType(dtr.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next

        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then
            ' A consultant can add agents only in study mode, and never sees delete links.
            btnAgregarAgente.Enabled = Not String.IsNullOrEmpty(Request("mod"))

            For Each dtr As GridViewRow In gvListaAgentes.Rows
                CType(dtr.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows the company name from the first row of the company dataset.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim configuracionEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)

        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Used only in study mode. It shows the study labels and fills in the name from the first row
    ''' of the loaded study.
    ''' </summary>
    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        btnReporte.Visible = False
        Dim nomEstudio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio = nomEstudio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
    End Sub
    
    ''' <summary>
    ''' Loads all agents of the company. If the result is empty, it hides the grid and shows the
    ''' localized "does not exist" message instead.
    ''' </summary>
    Private Sub LlenarDatosAgentes(ByVal idEmpresa As Integer)

        Dim configuracionAgente As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim listaAgentes As DsAgenteGenerador = configuracionAgente.ConsultarAgentes(idEmpresa)

        If listaAgentes.Tables(0).Rows.Count <= 0 Then
            gvListaAgentes.Visible = False
            lblNoAgente.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoAgente.Visible = True
        Else
            gvListaAgentes.DataSource = listaAgentes
            gvListaAgentes.DataBind()
            gvListaAgentes.Visible = True
            lblNoAgente.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Handles the grid's edit and delete commands. CommandArgument carries the agent id.
    ''' </summary>
    Protected Sub gvListaAgentes_RowCommand(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAgentes.RowCommand

        Try
            Dim mod1 As String
            mod1 = ""

            ' Appending "&mod=" keeps the target page in the same mode. For example, mod=1 yields
            ' "&mod=1".
            If Not String.IsNullOrEmpty(Request("mod")) Then
                mod1 = "&mod=" + Request("mod")
            End If

            If e.CommandName = "EDITAR" Then
                ' Response.Redirect ends the response, so the second redirect below runs only when
                ' no threat study id is present.
                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                    Response.Redirect("EditarAgenteGenerador.aspx?IdAgente=" & e.CommandArgument & "&IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod1)
                End If
                Response.Redirect("EditarAgenteGenerador.aspx?IdAgente=" & e.CommandArgument & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod1)
            End If

            If e.CommandName = "ELIMINAR" Then

                Dim eliminarAgentes As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
                ' Only ExceptionLogicaNegocio raised here is caught and shown in the error
                ' control. The redirect's own thread abort is not that type, so it still goes
                ' through.
                eliminarAgentes.EliminarAgente(e.CommandArgument)

                ' Reloads this page with the same context so the grid reflects the deletion.
                If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                    Response.Redirect("ListarAgenteGenerador.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdEstudioAmenaza=" + CStr(idEstudioAmenaza) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + mod1)
                End If

                Response.Redirect("ListarAgenteGenerador.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + mod1)

            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
        
    End Sub
    ''' <summary>
    ''' Replaces the raw internal flag with a localized "internal" or "external" text, and may
    ''' disable deletion for each data row.
    ''' </summary>
    Protected Sub gvListaAgentes_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAgentes.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblInterno As Label = e.Row.FindControl("lblInterno")
            Dim lblTipoAgente As Label = e.Row.FindControl("lblTipoAgente")

            ' Compares against "True", the string form that a bound Boolean takes in the hidden
            ' label.
            If lblInterno.Text = Boolean.TrueString Then
                lblTipoAgente.Text = String.Format(GetLocalResourceObject("lblInterno"))
            Else
                lblTipoAgente.Text = String.Format(GetLocalResourceObject("lblExterno"))
            End If

            Dim lnkEliminar As LinkButton = CType(e.Row.FindControl("lnkEliminar"), LinkButton)
            Dim str As Sesion = Session(WebCambios.DATOS_SESION)

            ' Profile id 3 cannot delete while a threat study is set. Clearing OnClientClick also
            ' removes any client-side confirmation script.
            If str.IdPerfil = 3 AndAlso lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
                lnkEliminar.Enabled = False
                lnkEliminar.OnClientClick = ""
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the new page index before rebinding, then applies permissions to the newly bound rows.
    ''' </summary>
    Protected Sub gvListaAgentes_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaAgentes.PageIndexChanging
        Dim configuracionAgente As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim listaAgentes As DsAgenteGenerador = configuracionAgente.ConsultarAgentes(idEmpresa)

        gvListaAgentes.PageIndex = e.NewPageIndex
        ' When a search criterion and text are both present, it reruns the search so the filter
        ' survives paging. Otherwise it binds the full company list fetched above.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaAgentes.DataSource = listaAgentes
            gvListaAgentes.DataBind()
        End If

        Permisos()
    End Sub

    ''' <summary>
    ''' Filters by agent id or by name within the current company. If neither option is selected,
    ''' the grid is left as it was.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click

        Dim configuracionAgente As IConfiguracionElementoSGR = _
            CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), _
                  IConfiguracionElementoSGR)
        Dim listaAgentes As DsAgenteGenerador

        If rblCriterio.SelectedValue = "codigo" Then
            Dim idAgente As Integer
            ' Non-numeric input shows the invalid-code message and hides the grid, without calling
            ' the service.
            If (Integer.TryParse(txtCriterio.Text, idAgente)) Then
                idAgente = CType(txtCriterio.Text, Integer)
                listaAgentes = configuracionAgente.BuscarAgentePorIdentificador(idAgente, idEmpresa)

                If listaAgentes.Tables(0).Rows.Count <= 0 Then
                    gvListaAgentes.Visible = False
                    lblNoAgente.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                    lblNoAgente.Visible = True
                Else
                    gvListaAgentes.DataSource = listaAgentes
                    gvListaAgentes.DataBind()
                    gvListaAgentes.Visible = True
                    lblNoAgente.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                ' Hides the grid so that no stale results appear next to the invalid-code message.
                lblCodigoNoValido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                lblCodigoNoValido.Visible = True
                gvListaAgentes.Visible = False
            End If

        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim nombreAgente As String = txtCriterio.Text

            listaAgentes = configuracionAgente.BuscarAgentePorNombre(idEmpresa, nombreAgente)

            If listaAgentes.Tables(0).Rows.Count <= 0 Then
                gvListaAgentes.Visible = False
                ' Clears any earlier invalid-code message, since name searches accept any text.
                lblCodigoNoValido.Visible = False
                lblNoAgente.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                lblNoAgente.Visible = True
            Else
                gvListaAgentes.DataSource = listaAgentes
                gvListaAgentes.DataBind()
                gvListaAgentes.Visible = True
                lblNoAgente.Visible = False
                lblCodigoNoValido.Visible = False
            End If
        End If
        ' Runs after rebinding, so the restrictions reach the rows that were just bound.
        Permisos()
    End Sub

    ''' <summary>
    ''' Opens the edit page without an agent id, which starts a new agent. The threat-study id goes
    ''' along only when one is set.
    ''' </summary>
    Protected Sub btnAgregarAgente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarAgente.Click
        Dim mod1 As String
        mod1 = ""

        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod1 = "&mod=" + Request("mod")
        End If

        If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
            Response.Redirect("EditarAgenteGenerador.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdEstudioAmenaza=" + CStr(idEstudioAmenaza) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + mod1)
        End If
        Response.Redirect("EditarAgenteGenerador.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + mod1)
    End Sub

    ''' <summary>
    ''' Opens the agents report with the company, study, user and mode context.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim mod1 As String
        mod1 = ""

        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod1 = "&mod=" + Request("mod")
        End If

        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteAgentesGeneradores.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + mod1)

    End Sub

End Class
