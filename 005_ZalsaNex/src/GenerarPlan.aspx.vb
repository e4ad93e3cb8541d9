Imports Telerik.ReportViewer.WebForms
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports System.Drawing.Drawing2D
Imports System.Web.UI.WebControls
Imports System.Data
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Web
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria


''' <summary>
''' Shows one company's audit planning for a fiscal period, taking the company, period and user from
''' the query string, and lets the user open one of two report pages. On first load, Page_Load
''' builds the planning menu and breadcrumb. If a company id was passed, it then fills the company
''' name, the period's date range and the grid of scheduled work, and passes the company and period
''' to the report in rvNivelesSeg. The id is also written to lblIdEmpresa so that every later
''' postback can restore the idEmpresa field from it. btnReporte_Click forwards the same query
''' values to the report page the user picks.
''' </summary>
Public Class GenerarPlan
    Inherits BasePage

    ''' <summary>
    ''' Set on each request: from the query string on first load, and afterwards from lblIdEmpresa
    ''' whenever that label has text.
    ''' </summary>
    Private idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim rutaAccionCatalogo = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            encabezado.CargarMenuPlaneacionAnualInternas("040202", 8, rutaAccionCatalogo, Request("PeriodoFiscal"), Request("IdEmpresa"))
            encabezado.RutaPagina("0402020303", rutaAccionCatalogo)
            ' The cast gives access to the IdEmpresa and AnnoFiscal properties, which are set from
            ' the query values below.
            Dim rpt As ReporteGraficaGanttEmpresa = CType(rvNivelesSeg.Report, ReporteGraficaGanttEmpresa)
            ' Without an IdEmpresa value, no data is loaded, the label stays empty and idEmpresa
            ' keeps its default of zero.
            If Not IsNothing(Request("IdEmpresa")) Then
                CargarNombreEmpresa(Request("IdEmpresa"))
                lblIdEmpresa.Text = Request("IdEmpresa")
                ConsultarProgramacionProceso(Request("IdEmpresa"))
                idEmpresa = lblIdEmpresa.Text
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                rpt.IdEmpresa = Request("IdEmpresa")
                rpt.AnnoFiscal = Request("PeriodoFiscal")
                idEmpresa = Request("IdEmpresa")
                rpt.AnnoFiscal = Request("PeriodoFiscal")
            End If

        End If


        ' Instance fields start over on every request, so the id is read back from the label,
        ' whose text survives postbacks in view state.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If


    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim audPlaneacionAuditoria As New audDaoPlanAnualAuditoria
        Dim ds As DataSet = audPlaneacionAuditoria.ConsultarAnnoFiscal(annoFiscal)
        ' Uses only the first row of the first table, joining the start and end values with a
        ' hyphen.
        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")

    End Sub


    'consulta las actividades que ya estan programadas
    Private Sub ConsultarProgramacionProceso(ByVal idEmpresaAuditada As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DsTrabajoAudCandidato = servicio.ConsultarProgramacionVisitasPorProceso(idEmpresaAuditada, Request("periodoFiscal"), Request("idEmpresa"))
        ' If no scheduled work is found, the grid and chart panel are hidden and the localized
        ' "lblNoPlan" message is shown in their place.
        If ds.Tables(0).Rows.Count > 0 Then
            gvTrabajos.DataSource = ds
            gvTrabajos.DataBind()
            gvTrabajos.Visible = True
            lblNoEmpresa.Visible = False
            PanelContGrafica.Visible = True
        Else
            gvTrabajos.Visible = False
            lblNoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoPlan"))
            lblNoEmpresa.Visible = True
            PanelContGrafica.Visible = False
        End If

    End Sub


    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresaServicio As IConfiguracionEmpresa
        Dim dsEmpresa As DsEmpresa
        configuracionEmpresaServicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        dsEmpresa = configuracionEmpresaServicio.CargarEmpresa(IdEmpresa)

        ' The name comes from the first row of TblEmpresa.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim num_reporte = drpReportes.SelectedValue

        ' The values "2" and "3" each redirect with the same company, period and user parameters;
        ' any other selection leaves the user on this page.
        If num_reporte = CStr(2) Then
            Response.Redirect("~/Reportes/audPlaneacionAuditoria/ProgramacionTrabajosAuditoria.aspx?IdEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

        ElseIf num_reporte = CStr(3) Then
            Response.Redirect("~/Reportes/audPlaneacionAuditoria/ProgramacionTrabajosAuditoriadetalle.aspx?IdEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

End Class
