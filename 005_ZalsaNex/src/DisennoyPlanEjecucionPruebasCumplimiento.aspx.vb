Imports System.Web.UI
Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports Telerik.Reporting
Imports System.Web

Partial Public Class DisennoyPlanEjecucionPruebasCumplimiento
    Inherits Page

    ''' <summary>
    ''' The first request sets company, study, stage and landscape layout on the report. Every
    ''' request then checks for data.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim report As Com.Alvozo.Reportes.DisennoyPlanEjecucionPruebasCumplimiento = CType(Me.rvDisenno.Report, Com.Alvozo.Reportes.DisennoyPlanEjecucionPruebasCumplimiento) 'Instancio el reporte

            ' Guards on IdEmpresa only. IdEstudio goes through CInt regardless and throws if
            ' missing.
            If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
                report.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                report.IdEstudio = CInt(Request.Item("IdEstudio"))
                ' The stage is the first six characters of "id"; "0404060105" gives "040406".
                report.IdEtapa = Left(Request.Item("id"), 6)
                report.PageSettings.Landscape = True
            End If

            Dim headerMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' Query string order is company, user, study. The values are not URL encoded.
            Dim strQueryString As String = String.Concat("?idEmpresa=", Request.Item("idEmpresa"), "&idUsuario=", Request.Item("idUsuario"), "&idEstudio=", Request.Item("IdEstudio"))
            headerMaster.CargarMenu("0404", 6, strQueryString, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            ' The page code sits under 040406, alongside the other compliance-test report pages.
            headerMaster.RutaPagina("0404060105", strQueryString)
        End If
        ' Runs on every load. It takes the stage with the same six-character rule as the report
        ' parameter, so both use the same key.
        ExisteInfo(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), Left(Request.Item("id"), 6))
    End Sub

    ''' <summary>
    ''' Checks the report for rows by company, study and stage. If there are none, it hides the
    ''' viewer and shows the no-data label.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim report As Com.Alvozo.Reportes.DisennoyPlanEjecucionPruebasCumplimiento = CType(Me.rvDisenno.Report, Com.Alvozo.Reportes.DisennoyPlanEjecucionPruebasCumplimiento) 'Instancio el reporte
        Dim existe As Boolean
        ' The check takes all three keys, so a stage prefix that matches nothing hides the report
        ' even when the company and study have data.
        existe = report.ExisteInfo(IdEmpresa, IdEstudio, IdEtapa)
        If existe = False Then
            lblNoInfo.Visible = True
            rvDisenno.Visible = False
        End If

    End Sub

End Class
