Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatos.audConfiguracionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocioImpl.audPlaneacionAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao

Partial Public Class ListarTrabajosAuditoriaEstimaSeguridad
    Inherits BasePage
    ''' <summary>
    ''' Company id parsed from the query string on first load only; on postbacks it stays 0, so the
    ''' page relies on lblIdEmpresa and Request values instead.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idTipoAuditoria As Integer
    Dim idTrabajoAuditoria As Integer
    Dim parametros As String
    ''' <summary>
    ''' Counts jobs found with unanswered risk factors while ValidarEstados walks all jobs; it
    ''' starts at 0 because a new page instance is created for each request.
    ''' </summary>
    Dim h As Integer = 0
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim master_page As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            ' The same query-string suffix is rebuilt in ValidarEstados so the planning menu and
            ' breadcrumb keep company, fiscal period and user when links are followed.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            master_page.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            ' Route code for this page; ValidarEstados writes a status against this same code when
            ' some jobs still have unanswered factors.
            master_page.RutaPagina("0402020201", parametros)
            ' Without IdEmpresa nothing is loaded, so the dropdown stays empty and the grid is
            ' never bound.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                CargarTipoAuditorias()
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                CargarNombreEmpresa(idEmpresa)
            End If
        End If
        ' The label keeps the company id in view state; it is written only when empty, so the 0
        ' that idEmpresa holds on postbacks does not overwrite it.
        If (Me.lblIdEmpresa.Text = "") Then
            Me.lblIdEmpresa.Text = idEmpresa
        End If
        ' An empty dropdown leaves idTipoAuditoria at 0.
        If drpTipoAuditoria.SelectedValue <> "" Then idTipoAuditoria = drpTipoAuditoria.SelectedValue
        If IsPostBack AndAlso Not IsNothing(idTipoAuditoria) Then
            ' On every postback the grid's second column header is re-set from the selected audit
            ' type, because column header text set in code is not kept across requests.
            CargarTipoAuditoriasGrid(idTipoAuditoria)
        End If
    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim LnAnnofiscal As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New audDaoPlanAnualAuditoria
        Dim ds As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)
        ' Expects the fiscal-year query to return at least one row; the label shows start and end
        ' joined by a hyphen.
        Me.lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")

    End Sub
    Protected Sub CargarTipoAuditoriasGrid(ByVal IdTipoauditoria As Integer)
        Dim LnplanAnual As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsTipoAuditoria As DsTiposAuditoria
        dsTipoAuditoria = LnplanAnual.ConsultarTiposAuditoria(IdTipoauditoria)
        ' Reads the name from the first returned type row, so the query must return a row for the
        ' id.
        gvListaTrabajosAudInterna.Columns(1).HeaderText = dsTipoAuditoria.TipoAuditoria(0).NombreAuditoria
    End Sub
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer) As Object
        Dim ConfEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datos As DsEmpresa
        datos = ConfEmpresa.CargarEmpresa(idEmpresa)
        ' Takes the name from the first company row returned.
        Me.lblNombreEmpresa.Text = datos.TblEmpresa(0).nombreEmpresa
        Return Me.lblIdEmpresa.Text
    End Function

    Private Sub LlenarTrabajosAuditoriaEstimaSeguridad(ByVal idTipoAuditoria As Integer)
        Dim LnplanAnual As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Dao As New audDaoFactorRiesgoCategoria
        Dim daoTrabajosAuditoria As New audDaoTrabajoAuditoria
        Dim DatasetPesofactor As DsFactorRiesgoCategoriaProceso
        Dim datos As DsTrabajosAuditoria
        ' Jobs for the selected type, company and fiscal period feed the grid; company and period
        ' come straight from the query string.
        datos = daoTrabajosAuditoria.ConsultarTrabajosAuditoriaseleccionadosparaplan(idTipoAuditoria, Request("idEmpresa"), Request("periodoFiscal"))
        DatasetPesofactor = Dao.ConsultarPesoCategoriaPorTipoAuditoria(idTipoAuditoria, Request("periodoFiscal"), Request("idEmpresa"), "", "")
        ' The panel shows only when a positive type is selected and weight rows exist for that
        ' type; otherwise a localized message replaces it.
        If (drpTipoAuditoria.SelectedValue() > 0 And DatasetPesofactor.Tables(0).Rows.Count > 0) Then
            Panel1.Visible = True
            lblNoFactorImpacto.Visible = False
        Else
            Panel1.Visible = False
            lblNoFactorImpacto.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoFactorImpacto"))
            lblNoFactorImpacto.Visible = True
        End If

        gvListaTrabajosAudInterna.DataSource = datos
        ' DataBind raises RowDataBound for each row, which fills the per-row answered status
        ' before ValidarEstados runs.
        gvListaTrabajosAudInterna.DataBind()
        gvListaTrabajosAudInterna.Visible = True
        ' Status checking always follows a rebind, so the planning step state is re-evaluated
        ' whenever the job list is shown.
        ValidarEstados()
    End Sub

    Public Sub ValidarEstados()
        Dim query As DataSet
        Dim Daotrabajos As New audDaoTrabajoAuditoria
        Dim DatafactorRiesgo As DsFactorRiesgoTipoAuditoria
        Dim i As Integer = 0
        Dim cuentatrabajos As Integer = 0
        'Se consultan todos los trabajos de las auditorias seleccionadas.
        Dim dao As New audDaoFactorRiesgoEntidadAuditada
        Dim DsFactorRiesgoProceso As DsFactorRiesgoProcesoAuditado
        Dim Lndao As New audDaoFactorRiesgo
        ' Loads every job for the company and period, across all audit types, not only the type
        ' selected in the dropdown.
        query = Daotrabajos.ReporteTabajoAuditoria(Request("idempresa"), Request("periodoFiscal"))
        For Each fila As DataRow In query.Tables(0).Rows
            'Se consulta los factores para cada una de las auditorias seleccionadas.
            DatafactorRiesgo = Lndao.ConsultarFactoresRiesgoPorTipoAuditoria(query.Tables(0).Rows(cuentatrabajos).Item("idTipoAuditoria").ToString, Request("idEmpresa"), Request("periodoFiscal"))
            For Each registrosfactor As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In DatafactorRiesgo.TblFactorRiesgoTipoAuditoria
                ' Se consultan las respuestas de listrabajosauditoriaSeguridad.
                DsFactorRiesgoProceso = dao.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(registrosfactor.idFactorRiesgo, query.Tables(0).Rows(cuentatrabajos).Item("idTrabajoAuditoria").ToString, Request("idEmpresa"), Request("periodoFiscal"))
                If DsFactorRiesgoProceso.TblFactorRiesgoProceso.Count > 0 Then
                    registrosfactor.respondido = True
                Else
                    registrosfactor.respondido = False
                    ' i is declared once outside the job loop and never reset, so after the first
                    ' job with an unanswered factor, that job and every later one increases h.
                    i = i + 1
                End If
            Next
            ' Example: three jobs where only the second has one unanswered factor: job 1 leaves h
            ' at 0, job 2 makes i 1 and h 1, job 3 keeps i at 1 and makes h 2.
            If i > 0 Then
                h = 1 + h
            End If
            'Se consulta si todos los estados de cada trabajo ya tengan resuelto todos los factores.
            Dim Lndaobtenerestados = New audDaoEstadosPlaneacion
            ' Queried on each pass of the job loop; only the maximo column of the first row is
            ' used.
            Dim ds As DataSet = Lndaobtenerestados.ConsultarMaximopasoTerminadointernas(Request("periodoFiscal"), Request("idEmpresa"))
            'En caso de que todos los trabajos ya tengan resuelto todos los factores, se actualiza a terminado el estado para que permita avanzar al siguiente paso del encabezado.
            If h = 0 And ds.Tables(0).Rows(0).Item("maximo") < Request("id") Then
                Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
                Dim master_page As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
                daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020202")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                master_page.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            End If
            ' En caso de que uno o mas trabajos no tengan resuelto todos sus factores, se actualiza el estado del paso actual del encabezado.
            If (h > 0) Then
                Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
                Dim master_page As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
                ' Writes T against this page's own route code, the one passed to RutaPagina, and
                ' reloads the menu so the header reflects it; this runs once per job after h
                ' becomes positive.
                daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020201")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                master_page.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            End If
            cuentatrabajos = 1 + cuentatrabajos
        Next
    End Sub

    Protected Sub CargarTipoAuditorias()
        Dim Lntipostrabajos As New audDaoTipoAuditoria
        Dim dsTipoAuditoria As DsTiposAuditoria
        ' Lists audit types for internal planning for the company and period; listaTipoAuditoria
        ' is the shown text and idTipoAuditoria the value.
        dsTipoAuditoria = Lntipostrabajos.ConsultarTipoAuditoriaPlaneacionInternas(Request("idEmpresa"), Request("periodoFiscal"))
        drpTipoAuditoria.DataSource = dsTipoAuditoria
        drpTipoAuditoria.DataTextField = dsTipoAuditoria.TipoAuditoria.listaTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = dsTipoAuditoria.TipoAuditoria.idTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataBind()
        ' With no types there is nothing to select, so the grid and status checks are skipped.
        If drpTipoAuditoria.Items.Count > 0 Then
            ' Right after DataBind the dropdown's first item is selected, so the grid opens on
            ' that type.
            LlenarTrabajosAuditoriaEstimaSeguridad(drpTipoAuditoria.SelectedValue)
        End If

    End Sub
    Private Sub gvListaTrabajosAudInterna_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaTrabajosAudInterna.RowCommand
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Try

            If e.CommandName = "RESPUESTAS" Then

                ' CommandArgument is used as the row index into DataKeys, whose value is the job
                ' id sent to the questionnaire page.
                idTrabajoAuditoria = Convert.ToInt32(gvListaTrabajosAudInterna.DataKeys(e.CommandArgument).Value)
                idEmpresa = Request("IdEmpresa")
                idTipoAuditoria = drpTipoAuditoria.SelectedValue
                ' Passes job, company, type, period and user on so the questionnaire page can
                ' return to the same context.
                Response.Redirect("ResponderCuestionarioFactoresInterna.aspx?IdTrabajoAuditoria=" & idTrabajoAuditoria & "&IdEmpresa=" & idEmpresa & "&IdTipoAuditoria=" & idTipoAuditoria & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            End If

        Catch ex As Exception
            ' Any exception raised while handling the command only shows the error control; the
            ' user stays on this page.
            Me.ucErroresLN.Visible = True
        End Try

    End Sub


    Protected Sub drpTipoAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        ' Rebinding the grid here also reruns ValidarEstados, so changing the type re-evaluates
        ' the planning step state.
        LlenarTrabajosAuditoriaEstimaSeguridad(drpTipoAuditoria.SelectedValue)

    End Sub

    Protected Sub gvListaTrabajosAudInterna_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaTrabajosAudInterna.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' lblSi shows the localized yes/no answer state; lblidTrabajoAuditoria supplies the
            ' row's job id for the lookups.
            Dim lblEstado As Label = e.Row.FindControl("lblSi")
            Dim label1 As Label = e.Row.FindControl("lblidTrabajoAuditoria")
            Dim Lnobtenerestados = New audDaoEstadosPlaneacion
            Dim Lndao As New audDaoFactorRiesgo
            Dim dao As New audDaoFactorRiesgoEntidadAuditada
            Dim DatafactorRiesgo As DsFactorRiesgoTipoAuditoria
            Dim DsFactorRiesgoProceso As DsFactorRiesgoProcesoAuditado
            Dim i As Integer = 0
            ' Factors are loaded per data row for the type selected in the dropdown, so each row
            ' costs one factor query plus one answer query per factor.
            DatafactorRiesgo = Lndao.ConsultarFactoresRiesgoPorTipoAuditoria(drpTipoAuditoria.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"))
            For Each registrosfactor As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In DatafactorRiesgo.TblFactorRiesgoTipoAuditoria
                DsFactorRiesgoProceso = dao.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(registrosfactor.idFactorRiesgo, label1.Text, Request("idEmpresa"), Request("periodoFiscal"))
                If DsFactorRiesgoProceso.TblFactorRiesgoProceso.Count > 0 Then
                    registrosfactor.respondido = True
                Else
                    registrosfactor.respondido = False
                    i = i + 1
                End If
            Next
            ' Yes only when every factor has an answer; a type with no factors also yields yes,
            ' since i stays 0.
            If i = 0 Then
                lblEstado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblEstado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub
End Class
