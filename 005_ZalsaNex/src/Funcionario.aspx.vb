Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports System.Web.UI.WebControls

Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web
Partial Class Funcionario
    Inherits BasePage

    ''' <summary>
    ''' Holds the employee configuration value for the current request only; a new page instance
    ''' starts at zero, so it is restored from lblConfiguracionFuncionarios at the end of every
    ''' Page_Load.
    ''' </summary>
    Dim configuracionFuncionarios As Integer
    ''' <summary>
    ''' Evento de carga de la página
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on every request so that business errors show only on the request that raised
        ' them in gvListaFuncionario_RowCommand.
        Me.ucErroresLN.Visible = False

        If Not IsPostBack Then

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request.Item("IdEmpresa")
                LlenarDatosFuncionarios(Me.lblIdEmpresa.Text)
                CargarNombreEmpresa(Me.lblIdEmpresa.Text)

            End If

            ' When "modulo" is present, the page is shown under menu "0404" with the study id. The
            ' report button, the load-data button and each row's delete link are hidden, which
            ' leaves the list usable mainly for browsing and editing.
            If Not IsNothing(Request.Item("modulo")) Then

                Dim encabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)

                Dim filtros As String = "?idEmpresa=" & Request("IdEmpresa") & _
                    "&idEstudio=" & Request("idEstudio") & _
                    "&idUsuario=" & Request("idUsuario")

                encabezado.CargarMenu("0404", 8, filtros, CInt(Request.Item("idEstudio")), CInt(Request.Item("IdEmpresa")))
                encabezado.RutaPagina(Request.Item("id"), filtros)
                Me.btnReporte.Visible = False
                btnCargarDatos.Visible = False
                For Each gr As GridViewRow In gvListaFuncionario.Rows
                    CType(gr.FindControl("lnkEliminar"), LinkButton).Visible = False
                Next

            Else

                ' Without "modulo", the menu is "0403" with study 0, and the page path code is
                ' fixed instead of coming from the "id" parameter.
                Dim encabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)
                Dim filtros As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario")
                encabezado.CargarMenu("0403", 8, filtros, 0, CInt(Me.lblIdEmpresa.Text))
                encabezado.RutaPagina("0403020107", filtros)

            End If
            ' The value is converted implicitly to Integer, so a non-numeric parameter raises a
            ' conversion error. Keeping it in the label lets postbacks and the edit redirects
            ' reuse it.
            If Not IsNothing(Request.Item("ConfiguracionFuncionarios")) Then
                configuracionFuncionarios = Request.Item("ConfiguracionFuncionarios")
                Me.lblConfiguracionFuncionarios.Text = configuracionFuncionarios
            End If
            ' The load-data button starts out with the same visibility as the add button. Permisos
            ' runs afterwards and may then disable or hide it according to the profile.
            If Not IsNothing(Request.Item("modulo")) Then
                Me.btnCargarDatos.Visible = False
            Else
                Me.btnCargarDatos.Visible = btnAgregarFuncionario.Visible
            End If
            Permisos()

        End If
        ' Runs on first loads and postbacks alike, and is the only place the field gets its value
        ' on a postback.
        If Me.lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = Me.lblConfiguracionFuncionarios.Text
        End If
    End Sub
    ''' <summary>
    ''' Reads the profile of the session user for the current company from the first row of the
    ''' first table; an empty result raises an error. Profiles not listed below keep every control
    ''' as it is. Because rows are rebuilt on each DataBind, callers run this again after rebinding
    ''' the grid.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Me.lblIdEmpresa.Text, 0)
        Dim idPerfil As Object = ds.Tables(0).Rows(0)("idPerfil")
        '-------- Deshabilitar los botones y link del grid view
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            Me.btnAgregarFuncionario.Enabled = False
            Me.btnCargarDatos.Enabled = False
            For Each row As GridViewRow In Me.gvListaFuncionario.Rows
                CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next

        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then
            ' A consultant can still add employees, but the load-data button is hidden rather than
            ' disabled and delete links are removed.
            Me.btnCargarDatos.Visible = False
            For Each row As GridViewRow In Me.gvListaFuncionario.Rows
                CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next

        End If
    End Sub
    ''' <summary>
    ''' Carga el nombre de la empresa en la pestaña Listado de funcionarios
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        ' The Integer parameter receives the label text through implicit conversion. Only the
        ' first company row is read.
        Dim cnfg As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa = cnfg.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Llena el grid de funcionarios
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub LlenarDatosFuncionarios(ByVal idEmpresa As Integer)
        Dim cnfg As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsFuncionario As DsFuncionario = cnfg.ConsultarFuncionarios(idEmpresa)
        ' With no employees, the grid is hidden and the localized "lblNoExiste" text from the
        ' "Idioma" global resources is shown in its place. Otherwise the grid is bound and the
        ' message hidden, so the two never show together.
        If dsFuncionario.Tables(0).Rows.Count <= 0 Then
            Me.gvListaFuncionario.Visible = False
            Me.lblNoFuncionario.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
            Me.lblNoFuncionario.Visible = True
        Else
            Me.gvListaFuncionario.DataSource = dsFuncionario
            Me.gvListaFuncionario.DataBind()
            Me.gvListaFuncionario.Visible = True
            Me.lblNoFuncionario.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Asigna una acción a los botones del grid de Funcionarios
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub gvListaFuncionario_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFuncionario.RowCommand
        Try
            If e.CommandName = "EDITAR" Then
                ' The command argument is used as the employee id (IdFuncionario), not as a row
                ' position.
                Dim index As Integer = CType(e.CommandArgument, Integer)

                ' Response.Redirect ends the response. When the label holds a configuration value,
                ' the redirects inside this block are the ones taken and the plain redirects below
                ' are not reached. Module mode carries its "modulo=AR", id and study parameters
                ' along in both cases.
                If Me.lblConfiguracionFuncionarios.Text <> "" Then
                    If Not IsNothing(Request.Item("modulo")) Then
                        Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & index & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & _
                            "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Else
                        Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & index & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
                    End If
                End If
                If Not IsNothing(Request.Item("modulo")) Then
                    Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & index & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & _
                        "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & index & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                End If

            End If
            ' After deleting, the list is reloaded from the service so that the removed row
            ' disappears and the empty-list message appears if no rows remain.
            If e.CommandName = "ELIMINAR" Then
                Dim cnfg As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
                cnfg.EliminarFuncionario(CInt(e.CommandArgument))
                LlenarDatosFuncionarios(Me.lblIdEmpresa.Text)
            End If


        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught and shown in the error control; any other
            ' exception propagates.
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Asigna el funcionamiento del paginado para el grid
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub gvDatos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaFuncionario.PageIndexChanging
        Dim cnfg As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' While a search criterion is typed, paging reruns the search so the new page stays within
        ' the filtered result. For example, clicking page 2 sets PageIndex to 1 (zero-based), and
        ' btnBuscar_Click then rebinds and reapplies permissions itself.
        If Me.txtCriterio.Text <> "" Then
            Me.gvListaFuncionario.PageIndex = e.NewPageIndex
            btnBuscar_Click(sender, EventArgs.Empty)
            Return
        End If
        ' Without a criterion, the full company list is reloaded and bound at the new page index.
        ' Permissions and module hiding then run again because the rebind recreated every row's
        ' delete link.
        Dim dsFuncionario As DsFuncionario = cnfg.ConsultarFuncionarios(Me.lblIdEmpresa.Text)
        Me.gvListaFuncionario.PageIndex = e.NewPageIndex
        Me.gvListaFuncionario.DataSource = dsFuncionario
        Me.gvListaFuncionario.DataBind()
        Permisos()
        OcultarEliminarModulo()
    End Sub

    ''' <summary>
    ''' Repeats the module-mode hiding of delete links for rows produced by a rebind.
    ''' </summary>
    Private Sub OcultarEliminarModulo()
        If Not IsNothing(Request.Item("modulo")) Then
            For Each gr As GridViewRow In gvListaFuncionario.Rows
                CType(gr.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Redirecciona para agregar un nuevo funcionario
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub btnAgregarFuncionario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarFuncionario.Click
        ' No IdFuncionario is sent, so the edit page is opened for a new employee. Since
        ' Response.Redirect ends the response, the second pair of redirects runs only when no
        ' configuration value is stored.
        If Me.lblConfiguracionFuncionarios.Text <> "" Then
            If Not IsNothing(Request.Item("modulo")) Then
                Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&lblConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & _
                "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            Else
                Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&lblConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If

        End If
        If Not IsNothing(Request.Item("modulo")) Then
            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("IdUsuario") & _
                       "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("IdUsuario"))
        End If

    End Sub

    ''' <summary>
    ''' Realiza la búsqueda del funcionario de acuerdo al
    ''' criterio seleccionado
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim cnfg As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' "codigo" searches by identifier and needs a whole number. Text that is not numeric shows
        ' the invalid-code message and hides the grid without calling the service.
        If Me.rblCriterio.SelectedValue = "codigo" Then
            Dim valor As Integer
            If (Integer.TryParse(Me.txtCriterio.Text, valor)) Then
                valor = Me.txtCriterio.Text
                Dim dsFuncionario As DsFuncionario = cnfg.BuscarFuncionarioPorIdentificador(valor)
                ' The identifier lookup takes no company, so a hit counts only if its first row
                ' belongs to the shown company. For example, code 15 owned by company 3, while the
                ' page shows company 7, is reported as not existing.
                If dsFuncionario.Tables(0).Rows.Count <= 0 OrElse Not dsFuncionario.Tables(0).Rows(0)("idEmpresa").Equals(CInt(Me.lblIdEmpresa.Text)) Then
                    Me.gvListaFuncionario.Visible = False
                    Me.lblNoFuncionario.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
                    Me.lblNoFuncionario.Visible = True
                Else
                    Me.gvListaFuncionario.DataSource = dsFuncionario
                    Me.gvListaFuncionario.DataBind()
                    Me.gvListaFuncionario.Visible = True
                    Me.lblNoFuncionario.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                End If
            Else
                Me.lblCodigoNoValido.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"), String))
                Me.lblCodigoNoValido.Visible = True
                Me.gvListaFuncionario.Visible = False
            End If

        ElseIf Me.rblCriterio.SelectedValue = "nombreFuncionario" Then
            ' A name search is limited to the current company by the service call, so no company
            ' check follows.
            Dim nombre As String = Me.txtCriterio.Text
            Dim dsFuncionario As DsFuncionario = cnfg.BuscarFuncionarioPorNombre(nombre, Me.lblIdEmpresa.Text)
            If dsFuncionario.Tables(0).Rows.Count <= 0 Then
                Me.gvListaFuncionario.Visible = False
                Me.lblCodigoNoValido.Visible = False
                Me.lblNoFuncionario.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
                Me.lblNoFuncionario.Visible = True
            Else
                Me.gvListaFuncionario.DataSource = dsFuncionario
                Me.gvListaFuncionario.DataBind()
                Me.gvListaFuncionario.Visible = True
                Me.lblNoFuncionario.Visible = False
                Me.lblCodigoNoValido.Visible = False

            End If
        End If
        ' Runs even when rblCriterio has neither value and nothing was rebound, so the current
        ' rows keep the permission and module restrictions.
        Permisos()
        OcultarEliminarModulo()
    End Sub

    ''' <summary>
    ''' Redirecciona para visualizar un reporte en pdf del Listado de funcionarios
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Leaves PDF generation to the report page, passing only the company and user.
        Response.Redirect("~/Reportes/ConfiguracionEmpresa/ReporteFuncionarios.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Redirecciona para cargar los datos del archivo de Excel
    ''' </summary>
    ''' <param name="sender">Objeto que invocó al evento</param>
    ''' <param name="e">Argumento del evento</param>
    ''' <remarks></remarks>
    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCargarDatos.Click
        ' Takes the company and study from the request rather than from lblIdEmpresa.
        ' Tabla=Funcionario tells CargarDatos.aspx which data is being loaded.
        Response.Redirect("CargarDatos.aspx?Tabla=Funcionario&IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
