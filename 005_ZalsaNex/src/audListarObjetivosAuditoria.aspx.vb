Imports Com.Alvozo.Comunes.ValidadorEntero
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Web
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Exception
Imports Com.Alvozo.Comunes
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
''' <summary>
''' Page that lists, adds, edits and deletes audit objectives for the audit type chosen in
''' drpTipoAuditoria. It switches mvObjetivoAuditoria between a list view (vwConsulta) and an edit
''' view (vwEdicion). Audit type 2 is handled apart: with an IdEstudio in the query string it works
''' on study-bound objectives, and without one it works on the company's preselected-process
''' objectives. Every other type uses the general objective calls.
''' </summary>
Public Class ListarObjetivosdeAuditoria
    Inherits BasePage

    ''' <summary>
    ''' Database handle taken from the locator on first load and passed to the study lookup in the
    ''' IdEstudio branch; it is only set when the page is not a postback.
    ''' </summary>
    Private db As IDataBase
    Private daoEstudioescenario As New DaoEstudioEscenario
    Private daoEstudio As New DaoEstudio
    ''' <summary>
    ''' Study data loaded on first load when IdEstudio is present; its first row supplies the study
    ''' type used to preselect the audit type.
    ''' </summary>
    Dim Tipoestudio As DsEstudio
    ''' <summary>
    ''' All work happens on the first request only. It binds the audit-type list and copies the
    ''' company and study ids into labels, which later postbacks read instead of the request. It
    ''' then preselects the type from the study, fills the grid, builds the master page menu and
    ''' breadcrumb, and applies permissions.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DataSet
            Dim daoTipoAud As New audDaoTipoAuditoria
            ' The list's value field is idTipoAuditoria, which is the value every later comparison
            ' against 2 reads.
            ds = daoTipoAud.ConsultarTipoAuditoriaPorid(0)
            Me.drpTipoAuditoria.DataSource = ds.Tables(0)
            Me.drpTipoAuditoria.DataTextField = "nombreAuditoria"
            Me.drpTipoAuditoria.DataValueField = "idTipoAuditoria"
            Me.drpTipoAuditoria.DataBind()

            ' lblIdEmpresa carries the company id across postbacks; Permisos, the grid queries and
            ' the save paths all read it from this label.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            'Se valida que si el cliente ya tiene seleccionado el 
            'tipo de auditoria se muestre el estudio de lo contrario se muestran todas las opciones que tienen una descripcion 
            If Not IsNothing(Request("modulo")) Then
                ' From a module, the audit type is derived from the study's study type, and the
                ' dropdown and its label are hidden so the type stays fixed. This needs idEstudio
                ' in the query string, and the first row of each lookup is read without a count
                ' check, so an empty result raises an exception.
                Dim daoestudioescenario As New DaoEstudioEscenario
                Dim daoestudio As New DaoEstudio
                Dim db As IDataBase
                db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
                'Consulta estudio y tipo de audioria seleccionada
                Dim dsest As DsEstudio
                dsest = daoestudio.ConsultarDatosPoridEstudio(Request.Item("idEstudio"), db)
                Dim daotipo As New audDaoTipoAuditoria
                Dim dstipo As DsTiposAuditoria
                dstipo = daotipo.ConsultarTipoAuditoriadelIdTipoEstudio(dsest.TblEstudio(0).idTipoEstudio)
                Me.drpTipoAuditoria.SelectedValue = dstipo.Tables(0).Rows(0).Item("idTipoAuditoria")

                Me.drpTipoAuditoria.Visible = False
                Me.lblTipoauditoriaSeleccione.Visible = False
            End If

            ' With a study id, the type is set from the study before the grid is filled. Without
            ' one, the grid is filled with whichever value the dropdown holds right after binding.
            If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
                Me.Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
                Dim dsTipoAuditoria As DsTiposAuditoria = New audDaoTipoAuditoria().ConsultarTipoAuditoriadelIdTipoEstudio(Me.Tipoestudio.TblEstudio(0).idTipoEstudio)
                Me.drpTipoAuditoria.SelectedValue = dsTipoAuditoria.Tables(0).Rows(0).Item("idTipoAuditoria")

                ' SelectedValue is a string and is converted implicitly to the Integer parameter
                ' of LlenarDatosObjetivosAuditoria.
                LlenarDatosObjetivosAuditoria(Me.drpTipoAuditoria.SelectedValue)

                ' Adding is allowed only when an audit type value is selected.
                If Me.drpTipoAuditoria.SelectedValue = "" Then
                    btnAgregar.Enabled = False
                Else
                    btnAgregar.Enabled = True
                End If

                If Not IsNothing(Request("IdEstudio")) Then
                    obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
                End If
            ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                lblIdEstudio.Text = ""
                LlenarDatosObjetivosAuditoria(Me.drpTipoAuditoria.SelectedValue)
            End If

            ' Module mode uses menu code 0404 with the study id and keeps idEstudio in the link
            ' parameters. Configuration mode uses 0403 with study 0 and passes only company and
            ' user. Both use the Ejecucion stage.
            If Not IsNothing(Request("modulo")) Then
                Dim masterPage As EncabezadoAudap = Me.Master
                Dim param As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
                masterPage.CargarMenu("0404", audEtapas.Ejecucion, param, Request.Item("idEstudio"), Request.Item("idEmpresa"))
                masterPage.RutaPagina("0404010101", param)  '1.4

                'Corrección para ocultar el botón de exportar cuando se carga el módulo de prendidos
                btnReporte.Visible = False
            Else
                Dim masterPage As EncabezadoAudap = Me.Master
                Dim param As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario")
                masterPage.CargarMenu("0403", audEtapas.Ejecucion, param, 0, Me.lblIdEmpresa.Text)
                masterPage.RutaPagina("0403030202", param) '1.4
            End If


            'Se implementan Permisos
            Permisos()

        End If

    End Sub


    ''' <summary>
    ''' Disables saving and adding and hides each bound row's delete link when the user's profile
    ''' for the company in lblIdEmpresa matches Gestor_de_empresa, Consultor, 17, 13 or 6. It reads
    ''' the session user id and the first row of the profile result. Because it walks the rows
    ''' currently bound, it has to run after every DataBind, which is why each grid-filling path
    ''' calls it again.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim Perfil As DataSet
        Perfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Me.lblIdEmpresa.Text, 0)
        Dim idPerfil As Object
        idPerfil = Perfil.Tables(0).Rows(0).Item("idPerfil")
        ' idPerfil is an Object, so these comparisons against the enum members and integers are
        ' late-bound.
        If idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 17 OrElse idPerfil = 13 OrElse idPerfil = 6 OrElse idPerfil = Sesion.perfilEnum.Consultor Then
            btnGuardar.Enabled = False
            btnAgregar.Enabled = False
            For Each r As GridViewRow In gvListaObjetivos.Rows
                DirectCast(r.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Picks the data source by audit type. Type 2 with a study id gets the objectives for the
    ''' company and study, and type 2 without one gets the company's preselected processes. Any
    ''' other type gets the general objectives with company 0 and an empty study. Example: value 3,
    ''' or the -1 sent for an empty selection, takes the last branch whatever the query string
    ''' holds.
    ''' </summary>
    Private Sub LlenarDatosObjetivosAuditoria(ByVal TipoAuditoria As Integer)
        Dim ds As DataSet
        Dim daoObjetivosAuditoria As New audDaoObjetivosAuditoria

        If TipoAuditoria = 2 Then 'Se pregunta por estudio si es de la auditoria de control financiero
            If Not String.IsNullOrEmpty(Request("IdEstudio")) Then 'Se pregunta por estudio si esta criado no es nothing
                ds = daoObjetivosAuditoria.ConsultarObjetivosAuditoria(TipoAuditoria, Me.lblIdEmpresa.Text, lblIdEstudio.Text)
            ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then 'Se pregunta por estudio si esta vacio es porque es de configuracion
                ds = daoObjetivosAuditoria.ConsultarObjetivosAuditoriaProcesosPreseleccionados(TipoAuditoria, Me.lblIdEmpresa.Text) 'Se llama al metodo que busca los procesos que ya preseleccione el cliente
            End If
        ElseIf TipoAuditoria <> 2 Then
            ds = daoObjetivosAuditoria.ConsultarObjetivosAuditoria(TipoAuditoria, 0, "")
        End If

        ' An empty result hides the grid, disables the report button and shows the localized
        ' not-found text. Otherwise the grid is rebound and the report button enabled.
        If ds.Tables(0).Rows.Count <= 0 Then
            Me.btnReporte.Enabled = False
            Me.gvListaObjetivos.Visible = False
            lblNoExiste.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoExiste.Visible = True
        Else
            Me.gvListaObjetivos.DataSource = ds.Tables(0)
            Me.gvListaObjetivos.DataBind()
            Me.gvListaObjetivos.Visible = True
            lblNoExiste.Visible = False
            Me.btnReporte.Enabled = True
        End If
        ' Clears any earlier deletion-blocked message whenever the list is reloaded.
        lblNoEliminaObjetivo.Visible = False
        Permisos()


    End Sub

    ''' <summary>
    ''' Builds the company heading from the study's company name. The localized example suffix is
    ''' appended when EmpresaEjemplo returns a value above zero for the company in lblIdEmpresa.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servEsc As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim daoempresa As New DaoEmpresa

        Dim tipoEstudio As DsEstudio
        tipoEstudio = servEsc.CargarEstudio(idEstudio)

        Dim idEmpresaEjem As Integer
        idEmpresaEjem = daoempresa.EmpresaEjemplo(Me.lblIdEmpresa.Text)

        If idEmpresaEjem > 0 Then
            lblNombreEmpresa.Text = tipoEstudio.TblEstudio(0).nombreEmpresa & "-" & String.Format(Me.GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = tipoEstudio.TblEstudio(0).nombreEmpresa
        End If
    End Sub

    ''' <summary>
    ''' The command argument carries the objective id. EDITAR loads that objective into the edit
    ''' form, and ELIMINAR deletes it only when no audit already references it. Business-layer
    ''' exceptions are shown in lblNoEliminaObjetivo; other exceptions are not caught here.
    ''' </summary>
    Protected Sub gvListaObjetivos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaObjetivos.RowCommand
        ' Converted before the Select, so a non-numeric argument throws for every command name.
        Dim id As Integer = CInt(e.CommandArgument)
        Dim daoObjetivosAuditoria As New audDaoObjetivosAuditoria
        Dim serv As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DataSet
        Try
            Select Case e.CommandName
                Case "EDITAR"

                    'Por medio del id traer la información del objetivo
                    If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                        ds = daoObjetivosAuditoria.ConsultarObjetivoporId(id)
                    ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                        If drpTipoAuditoria.SelectedValue = 2 Then
                            ds = daoObjetivosAuditoria.ConsultarObjetivoProcesoPredefinidoporId(id)
                        ElseIf drpTipoAuditoria.SelectedValue <> 2 Then
                            ds = daoObjetivosAuditoria.ConsultarObjetivoporId(id)
                        End If
                    End If

                    Dim dsTipAud As DsTiposAuditoria
                    dsTipAud = serv.ConsultarTiposAuditoria(drpTipoAuditoria.SelectedValue)

                    ' Filling txtId marks the form as an update, because btnGuardar inserts only
                    ' when txtId is blank.
                    txtId.Text = ds.Tables(0).Rows(0).Item("idObjetivoAuditoria")
                    txtDescripcion.Text = ds.Tables(0).Rows(0).Item("descripcionObjetivoAud")
                    txtDetalle.Text = ds.Tables(0).Rows(0).Item("detalleObjetivoAud")
                    ' The edit form only displays the type's text; save reads the type from the
                    ' dropdown itself.
                    txtTipoAuditoria.Text = Me.drpTipoAuditoria.Items(Me.drpTipoAuditoria.SelectedIndex).Text
                    Me.mvObjetivoAuditoria.SetActiveView(Me.vwEdicion)

                Case "ELIMINAR"
                    Dim dsObjetivo As DataSet
                    ' The usage check uses the same branch rule as the edit lookup, so the
                    ' predefined-process check runs only for type 2 without a study.
                    If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                        dsObjetivo = daoObjetivosAuditoria.ConsultarExistenciadeObjetivoSeleccionadoenAuditoria(e.CommandArgument)
                    ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                        If drpTipoAuditoria.SelectedValue = 2 Then
                            dsObjetivo = daoObjetivosAuditoria.ConsultarExistenciadeObjetivoProcesoPredefinidoSeleccionadoenAuditoria(e.CommandArgument)
                        ElseIf drpTipoAuditoria.SelectedValue <> 2 Then
                            dsObjetivo = daoObjetivosAuditoria.ConsultarExistenciadeObjetivoSeleccionadoenAuditoria(e.CommandArgument)
                        End If
                    End If
                    ' Any rows mean the objective is in use, and the message appends each
                    ' referencing study id. Example: studies 4 and 9 give the message followed by
                    ' " 4,  9, ".
                    If dsObjetivo.Tables(0).Rows.Count > 0 Then
                        lblNoEliminaObjetivo.Text = String.Format(Me.GetGlobalResourceObject("idioma", "NoeliminaObjetivo"))
                        For Each row As DataRow In dsObjetivo.Tables(0).Rows
                            lblNoEliminaObjetivo.Text += " " & String.Format(row("idEstudio")) & ", "
                        Next

                        lblNoEliminaObjetivo.Visible = True
                    Else
                        If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                            daoObjetivosAuditoria.EliminarObjetivoporId(e.CommandArgument)
                        ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                            If drpTipoAuditoria.SelectedValue = 2 Then
                                daoObjetivosAuditoria.EliminarObjetivoProcesoPredefinidoporId(e.CommandArgument)
                            ElseIf drpTipoAuditoria.SelectedValue <> 2 Then
                                daoObjetivosAuditoria.EliminarObjetivoporId(e.CommandArgument)
                            End If
                        End If
                        ' After deleting, the grid is reloaded with the current type, which also
                        ' reapplies Permisos to the new rows.
                        Me.LlenarDatosObjetivosAuditoria(drpTipoAuditoria.SelectedValue)
                        lblNoEliminaObjetivo.Visible = False
                    End If

            End Select
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            lblNoEliminaObjetivo.Text = ex.Message
            lblNoEliminaObjetivo.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Re-queries with the same branch rules as LlenarDatosObjetivosAuditoria, because the grid's
    ''' data source is not kept across postbacks. It sets the new page index before binding. Unlike
    ''' that method, it does not handle an empty result or toggle the report button.
    ''' </summary>
    Protected Sub gvListaObjetivos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaObjetivos.PageIndexChanging
        'Se crea para recargar el grid de una forma controlada
        Dim ds As DataSet
        Dim daoObjetivosAuditoria As New audDaoObjetivosAuditoria


        If drpTipoAuditoria.SelectedValue = 2 Then 'Se pregunta por estudio si es de la auditoria de control financiero
            If Not String.IsNullOrEmpty(Request("IdEstudio")) Then 'Se pregunta por estudio si esta criado no es nothing
                ds = daoObjetivosAuditoria.ConsultarObjetivosAuditoria(Me.drpTipoAuditoria.SelectedValue, Me.lblIdEmpresa.Text, lblIdEstudio.Text)
            ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                ds = daoObjetivosAuditoria.ConsultarObjetivosAuditoriaProcesosPreseleccionados(Me.drpTipoAuditoria.SelectedValue, Me.lblIdEmpresa.Text) 'Se llama al metodo que busca los procesos que ya preseleccione el cliente
            End If
        ElseIf drpTipoAuditoria.SelectedValue <> 2 Then
            ds = daoObjetivosAuditoria.ConsultarObjetivosAuditoria(Me.drpTipoAuditoria.SelectedValue, 0, "")
        End If
        gvListaObjetivos.PageIndex = e.NewPageIndex
        Me.gvListaObjetivos.DataSource = ds.Tables(0)
        Me.gvListaObjetivos.DataBind()
        'Se implementan Permisos
        Permisos()
    End Sub

    ''' <summary>
    ''' A blank txtId, as left by btnAgregar, means insert, and the returned id is stored in txtId.
    ''' Otherwise the objective with that id is updated. Type 2 without a study uses the
    ''' predefined-process calls; everything else uses the general calls, passing the company and
    ''' study labels on insert.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim daoObjetivosAuditoria As New audDaoObjetivosAuditoria
        Try
            If txtId.Text.Trim = "" Then
                If drpTipoAuditoria.SelectedValue = 2 Then
                    If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                        txtId.Text = daoObjetivosAuditoria.InsertarObjetivoAuditoria(txtDescripcion.Text.Trim, txtDetalle.Text.Trim, Me.drpTipoAuditoria.SelectedValue, Me.lblIdEmpresa.Text, lblIdEstudio.Text)
                    ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                        txtId.Text = daoObjetivosAuditoria.InsertarObjetivoProcesoPredefinidoAuditoria(txtDescripcion.Text.Trim, txtDetalle.Text.Trim, Me.drpTipoAuditoria.SelectedValue, Me.lblIdEmpresa.Text) 'Inserta los procesos que escogio la auditoria
                    End If
                ElseIf drpTipoAuditoria.SelectedValue <> 2 Then
                    txtId.Text = daoObjetivosAuditoria.InsertarObjetivoAuditoria(txtDescripcion.Text.Trim, txtDetalle.Text.Trim, Me.drpTipoAuditoria.SelectedValue, Me.lblIdEmpresa.Text, lblIdEstudio.Text)
                End If
            Else
                If drpTipoAuditoria.SelectedValue = 2 Then
                    If Not String.IsNullOrEmpty(Request("IdEstudio")) Then
                        daoObjetivosAuditoria.ActualizarObjetivoAuditoria(txtId.Text.Trim, txtDescripcion.Text.Trim, txtDetalle.Text.Trim, Me.drpTipoAuditoria.SelectedValue)
                    ElseIf String.IsNullOrEmpty(Request("IdEstudio")) Then
                        daoObjetivosAuditoria.ActualizarObjetivoProcesoPredefinidoAuditoria(txtId.Text.Trim, txtDescripcion.Text.Trim, txtDetalle.Text.Trim, Me.drpTipoAuditoria.SelectedValue)
                    End If
                ElseIf drpTipoAuditoria.SelectedValue <> 2 Then
                    daoObjetivosAuditoria.ActualizarObjetivoAuditoria(txtId.Text.Trim, txtDescripcion.Text.Trim, txtDetalle.Text.Trim, Me.drpTipoAuditoria.SelectedValue)
                End If
            End If
            ' The success label ends hidden once the list view is shown, while the exception path
            ' leaves the business message visible.
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            LlenarDatosObjetivosAuditoria(Me.drpTipoAuditoria.SelectedValue)
            Me.mvObjetivoAuditoria.SetActiveView(Me.vwConsulta)
            lblExito.Visible = False
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Redirects to the objectives report with company, selected type, user and study. Module mode
    ''' also forwards id and adds modulo=AR.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("~/Reportes/audEtapa1/objetivosdeAuditoria.aspx?IdEmpresa=" & Request("IdEmpresa") & "&idTipoAuditoria=" & Me.drpTipoAuditoria.SelectedValue _
                              & "&idUsuario=" & Request.Item("idUsuario") & "&id=" & Request.Item("id") & "&idEstudio=" & Request.Item("idEstudio") & "&modulo=" & "AR")

        Else
            Response.Redirect("~/Reportes/audEtapa1/objetivosdeAuditoria.aspx?IdEmpresa=" & Request("IdEmpresa") & "&idTipoAuditoria=" & Me.drpTipoAuditoria.SelectedValue _
                              & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio"))
        End If
    End Sub

    ''' <summary>
    ''' An empty selection is sent as -1, so it goes through the non-type-2 branch instead of
    ''' converting an empty string.
    ''' </summary>
    Private Sub drpTipoAuditoria_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        If Me.drpTipoAuditoria.SelectedValue = "" Then
            LlenarDatosObjetivosAuditoria(-1)
        ElseIf Me.drpTipoAuditoria.SelectedValue <> "" Then
            LlenarDatosObjetivosAuditoria(Me.drpTipoAuditoria.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Clears the form, including txtId, so btnGuardar treats the next save as an insert. The type
    ''' shown is the text of the current dropdown selection.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click


        txtId.Text = ""
        txtDescripcion.Text = ""
        txtDetalle.Text = ""
        txtTipoAuditoria.Text = Me.drpTipoAuditoria.Items(Me.drpTipoAuditoria.SelectedIndex).Text
        Me.mvObjetivoAuditoria.SetActiveView(Me.vwEdicion)

    End Sub

End Class
