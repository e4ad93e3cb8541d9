Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Web
Imports Com.Alvozo.AccesoDatosImpl

Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Partial Public Class IngresarTrabajosAuditoria
    Inherits BasePage

    ''' <summary>
    ''' Company id for the current request. Fields do not survive a postback, so Page_Load reads it
    ''' back from lblIdEmpresa each time, and the redirect handlers rely on that.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Audit type currently selected in drpTipoAuditoria. Page_Load sets it on every request once
    ''' the dropdown has a value, so click handlers that run later can put it into their redirect
    ''' URLs.
    ''' </summary>
    Private idTipoAuditoria As Integer
    ''' <summary>
    ''' Query string passed to the master page's planning menu and breadcrumb. validarEstados builds
    ''' it again before it reloads the menu.
    ''' </summary>
    Dim parametros As String
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control starts hidden on each request; only the catch blocks in the row
        ' command and save handlers turn it back on.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            masterPage.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            masterPage.RutaPagina("0402020101", parametros)


            ' Without IdEmpresa in the URL, nothing is loaded, idEmpresa stays 0 and lblIdEmpresa
            ' ends up holding "0".
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                ' The dropdown has to be bound before LlenarTrabajosAuditoria runs, because that
                ' call reads drpTipoAuditoria.SelectedValue, which is the first item right after
                ' binding.
                CargarTipoAuditorias()
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                LlenarTrabajosAuditoria(drpTipoAuditoria.SelectedValue, Request("IdEmpresa"), Request("PeriodoFiscal"))
            End If
            lblIdEmpresa.Text = idEmpresa
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        ' This runs on every request, postbacks included, so idTipoAuditoria always matches the
        ' dropdown before any click handler runs.
        If drpTipoAuditoria.SelectedValue <> "" Then
            idTipoAuditoria = drpTipoAuditoria.SelectedValue
            CargarTipoAuditoriasGrid(idTipoAuditoria)
        End If
        ' The order matters. The permission check may redirect away before the report button and
        ' planning-step states are worked out.
        ValidarPermisosSoloLectura()
        Me.ValidarDatosCompletosporPaso()
        Me.validarEstados()
    End Sub


    ''' <summary>
    ''' The report button is enabled only when the job report query returns at least one row for the
    ''' company and fiscal period in the URL.
    ''' </summary>
    Public Sub ValidarDatosCompletosporPaso()
        Dim ReporteTrabajoAuditoria As New audDaoTrabajoAuditoria
        Dim datos As DataSet = ReporteTrabajoAuditoria.ReporteTabajoAuditoria(Request("idempresa"), Request("periodoFiscal"))
        If datos.Tables(0).Rows.Count > 0 Then
            btnReporte.Enabled = True
        Else
            btnReporte.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Updates the planning menu from the job report. If jobs exist and the highest finished step
    ''' is below the "id" query value, step 0402020102 is marked "T". If there are no jobs, step
    ''' 0402020101 is marked "T". In any other case nothing changes.
    ''' </summary>
    Public Sub validarEstados()

        Dim sitemapdao As SiteMapDao = SiteMapDao.ObtenerInstancia()
        Dim reportetrabajoauditoria As New audDaoTrabajoAuditoria
        Dim data0 As DataSet = reportetrabajoauditoria.ReporteTabajoAuditoria(Request("idempresa"), Request("periodoFiscal"))


        Dim daoVerificarEstados As New audDaoEstadosPlaneacion
        Dim datos As DataSet = daoVerificarEstados.ConsultarMaximopasoTerminadointernas(Request("periodoFiscal"), Request("idEmpresa"))


        ' VB's And evaluates both operands, so row 0 of the maximum-step query is read even when
        ' the report query is empty.
        If (data0.Tables(0).Rows.Count > 0 And datos.Tables(0).Rows(0).Item("maximo") < Request("id")) Then

            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            sitemapdao.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020102")
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            ' The menu is reloaded after the state update so it reflects the step that was just
            ' marked.
            masterPage.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))


        ElseIf data0.Tables(0).Rows.Count = 0 Then

            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            sitemapdao.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020101")
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            masterPage.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))

        End If


    End Sub

    ''' <summary>
    ''' Works out whether the current session user may save. Users with no profile for the company
    ''' are sent away. Three profiles, and any plan already marked finished, leave btnGuardar
    ''' disabled.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()

        Dim ConsultarPerfilUsuario As New DaoUsuario

        Dim datoPerfil0 As System.Data.DataSet
        datoPerfil0 = ConsultarPerfilUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)


        Dim consultarestadosDaoPlan As New audDaoEstadosPlaneacion
        Dim datosconsultares As System.Data.DataSet
        datosconsultares = consultarestadosDaoPlan.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        ' Response.Redirect with one argument ends the request, so for a user without a profile
        ' the Rows(0) reads below are never reached.
        If datoPerfil0.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        If ((datoPerfil0.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or datoPerfil0.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Or datoPerfil0.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor) Then
            btnGuardar.Enabled = False
        End If


        If (datosconsultares.Tables(0).Rows.Count > 0) Then
            ' The terminado column is compared with both 1 and True, so both numeric and boolean
            ' values count as finished.
            If (datosconsultares.Tables(0).Rows(0).Item("terminado") = 1) Or (datosconsultares.Tables(0).Rows(0).Item("terminado") = True) Then
                btnGuardar.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows the company name from the configuration service; if the company is not found, the
    ''' label is hidden.
    ''' </summary>
    Private Sub CargarNombreEmpresa(idEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa
        servicioEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        If empresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
        End If
    End Sub



    ''' <summary>
    ''' Sets the header text of the second grid column from the global "idioma" resource. btnGuardar
    ''' reads that same column (Cells(1)) as the job id.
    ''' </summary>
    Protected Sub CargarTipoAuditoriasGrid(ByVal IdTipoauditoria As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim tiposAuditoria As DsTiposAuditoria = servicio.ConsultarTiposAuditoria(IdTipoauditoria)

        gvListaTrabajosAuditoria.Columns(1).HeaderText = String.Format(GetGlobalResourceObject("idioma", "lblIdTrabajo"))


    End Sub

    ''' <summary>
    ''' Binds the grid to the jobs of one audit type for a company and fiscal year. The panel, the
    ''' empty-list message and the maintenance button are only changed when the type is above 0. For
    ''' example, type 3 with zero rows shows lblNoTrabajoIngreso and hides the panel.
    ''' </summary>
    Private Sub LlenarTrabajosAuditoria(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer)

        Dim servicio As audDaoTrabajoAuditoria = New audDaoTrabajoAuditoria
        Dim datos As DsTrabajosAuditoria = servicio.ConsultarTrabajosAuditoriaPoridTipoAuditoria(idTipoAuditoria, idEmpresa, AnnoFiscal)
        If idTipoAuditoria > 0 Then
            btnMantenimiento.Enabled = True
            If datos.Tables(0).Rows.Count <= 0 Then
                lblNoTrabajoAud.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoTrabajoIngreso"))
                PanelContGrillaTrabajos.Visible = False
                lblNoTrabajoAud.Visible = True
            Else
                PanelContGrillaTrabajos.Visible = True
                lblNoTrabajoAud.Visible = False
            End If

        End If


        ' The grid is bound and shown whatever the type, so a type of 0 still displays whatever
        ' rows the query returns.
        gvListaTrabajosAuditoria.DataSource = datos
        gvListaTrabajosAuditoria.DataBind()
        gvListaTrabajosAuditoria.Visible = True


    End Sub

    ''' <summary>
    ''' Fills the audit-type dropdown, showing listaTipoAuditoria as text with idTipoAuditoria as
    ''' the value.
    ''' </summary>
    Protected Sub CargarTipoAuditorias()

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim tiposAuditoria As DsTiposAuditoria.TipoAuditoriaDataTable = servicio.ObtenerTipoAuditoria()

        drpTipoAuditoria.DataSource = tiposAuditoria
        drpTipoAuditoria.DataTextField = tiposAuditoria.listaTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = tiposAuditoria.idTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataBind()

    End Sub

    Protected Sub btnMantenimiento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimiento.Click
        If lblIdEmpresa.Text <> "" Then
            ' Opens the job editor without an IdTrabajo. The company and type come from the fields
            ' Page_Load filled earlier in this request.
            Response.Redirect("EditarTrabajosInternos.aspx?IdEmpresa=" & idEmpresa & "&IdTipoAuditoria=" & idTipoAuditoria & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid whenever another audit type is chosen; an empty selection only hides the
    ''' panel.
    ''' </summary>
    Protected Sub drpTipoAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged

        If drpTipoAuditoria.SelectedValue <> "" Then
            PanelContGrillaTrabajos.Visible = True
            LlenarTrabajosAuditoria(drpTipoAuditoria.SelectedValue, Request("IdEmpresa"), Request("PeriodoFiscal"))
        Else
            PanelContGrillaTrabajos.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Shows the fiscal period as "FechaInicio-FechaFin" taken from the first row. The query is
    ''' expected to return at least one row for the given year.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim daoAnnoFiscal As New audDaoPlanAnualAuditoria

        Dim datos As DataSet = daoAnnoFiscal.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = datos.Tables(0).Rows(0).Item("FechaInicio") & "-" & datos.Tables(0).Rows(0).Item("FechaFin")

    End Sub

    ''' <summary>
    ''' Handles the MODIFICAR command. CommandArgument is used as the row index into DataKeys to
    ''' find the job id, then the editor opens for that job.
    ''' </summary>
    Private Sub gvListaTrabajosAuditoria_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaTrabajosAuditoria.RowCommand
        Dim idTrabajo As Integer
        Dim idEmpresa As Integer = Request("IdEmpresa")

        Try
            If e.CommandName = "MODIFICAR" Then
                idTrabajo = Convert.ToInt32(gvListaTrabajosAuditoria.DataKeys(e.CommandArgument).Value)
                idEmpresa = Request("IdEmpresa")
                idTipoAuditoria = drpTipoAuditoria.SelectedValue
                Response.Redirect("EditarTrabajosInternos.aspx?IdTrabajo=" & idTrabajo & "&IdEmpresa=" & idEmpresa & "&IdTipoAuditoria=" & idTipoAuditoria & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As Exception
            ucErroresLN.Visible = True
            ' The error control is made visible, and the exception is rethrown so it still
            ' propagates.
            Throw
        End Try
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        Response.Redirect("../Reportes/audPlaneacionAuditoria/TrabajoAuditoria.aspx?IdEmpresa=" & idEmpresa & "&IdTipoAuditoria=" & idTipoAuditoria & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

    End Sub

    ''' <summary>
    ''' A job whose lblIdTrabajos is not "0" is already part of the plan, so its checkbox starts
    ''' checked.
    ''' </summary>
    Protected Sub gvListaTrabajosAuditoria_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaTrabajosAuditoria.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim chkSeleccion As CheckBox = DirectCast(e.Row.FindControl("chkSeleccion"), CheckBox)
            Dim lblIdTrab As Label = DirectCast(e.Row.FindControl("lblIdTrabajos"), Label)

            If lblIdTrab.Text <> "0" Then
                chkSeleccion.Checked = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the grid's selection in two passes. The first pass gathers every row that is checked
    ''' or already in the plan. The second pass stores newly checked jobs and removes unchecked jobs
    ''' that were in the plan. The state is rechecked after each job, and the grid is rebound at the
    ''' end.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click

        Dim contador As Integer = 0
        Dim lblTrabajos As Label
        Dim lblTipoAud As Label
        Dim chkSeleccion As CheckBox
        Dim dsTrabajosAuditorias As New DsTrabajosAuditoria
        Dim daoTrabajoAuditoria As New audDaoTrabajoAuditoria
        Dim sitemapdao As SiteMapDao = SiteMapDao.ObtenerInstancia()

        ' contador is the index of the row last added to the typed table, so each assignment below
        ' fills that row.
        For Each row As GridViewRow In gvListaTrabajosAuditoria.Rows

            If row.RowType = DataControlRowType.DataRow Then

                chkSeleccion = DirectCast(row.FindControl("chkSeleccion"), CheckBox)
                lblTrabajos = DirectCast(row.FindControl("lblIdTrabajos"), Label)
                lblTipoAud = DirectCast(row.FindControl("lblIdTipoAuditoria"), Label)


                ' Rows that are unchecked and not in the plan are left out; they need neither a
                ' save nor a delete.
                If chkSeleccion.Checked = True Or lblTrabajos.Text <> "0" Then

                    dsTrabajosAuditorias.TblTrabajosAuditoria.AddTblTrabajosAuditoriaRow(dsTrabajosAuditorias.TblTrabajosAuditoria.NewTblTrabajosAuditoriaRow())

                    If lblTrabajos.Text <> "0" Then
                        dsTrabajosAuditorias.TblTrabajosAuditoria(contador).trabajoseleccionplan = lblTrabajos.Text
                    Else
                        dsTrabajosAuditorias.TblTrabajosAuditoria(contador).trabajoseleccionplan = 0
                    End If

                    ' The second column holds the job id, and this line converts its cell text to
                    ' an integer.
                    Dim idTrabajoAuditoria As Integer = row.Cells(1).Text

                    dsTrabajosAuditorias.TblTrabajosAuditoria(contador).idTrabajoAuditoria = idTrabajoAuditoria
                    dsTrabajosAuditorias.TblTrabajosAuditoria(contador).idTipoAuditoria = lblTipoAud.Text.Trim()

                    dsTrabajosAuditorias.TblTrabajosAuditoria(contador).idEmpresa = Request("idEmpresa")
                    dsTrabajosAuditorias.TblTrabajosAuditoria(contador).seleccionado = chkSeleccion.Checked
                    contador = contador + 1
                End If
            End If

        Next


        Try

            Dim trabajoCandidatoAud As New audDaoTrabajoCandidatoAud
            Dim daoTrabajosAuditoria As New audDaoTrabajoAuditoria

            ' Example with three rows. A has plan id 0 and is checked, so it is saved. B has plan
            ' id 15 and is unchecked, so it is deleted. C has plan id 15 and is checked, so only
            ' the state check runs.
            For Each drdTrabajoAuditoria As DsTrabajosAuditoria.TblTrabajosAuditoriaRow In dsTrabajosAuditorias.TblTrabajosAuditoria

                If drdTrabajoAuditoria.trabajoseleccionplan = 0 Then
                    If (drdTrabajoAuditoria.seleccionado) Then
                        daoTrabajoAuditoria.GuardartrabajosSeleccionados(drdTrabajoAuditoria, Request("PeriodoFiscal"), Request("idEmpresa"))
                        validarEstados()
                    End If
                Else

                    If (drdTrabajoAuditoria.seleccionado) Then
                        validarEstados()
                    End If
                    If (drdTrabajoAuditoria.seleccionado = False) Then
                        daoTrabajoAuditoria.EliminarTrabajosSeleccionados(Request("idEmpresa"), Request("PeriodoFiscal"), drpTipoAuditoria.SelectedValue, drdTrabajoAuditoria.trabajoseleccionplan)
                        validarEstados()
                    End If
                End If

            Next
            ' The grid is rebound so the checkboxes and plan ids match the stored data.
            LlenarTrabajosAuditoria(drpTipoAuditoria.SelectedValue, Request("IdEmpresa"), Request("PeriodoFiscal"))

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try


    End Sub

End Class
