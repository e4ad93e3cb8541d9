Imports Com.Alvozo.Reportes.TipoAuditoria

Public Class TipoAuditoria
    Inherits BasePage
    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the menu is guarded by IsPostBack, and no page path is set for this page.
        If Not IsPostBack Then
            Dim MasterPage As EncabezadoAudap = Me.Master
            Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            MasterPage.CargarMenuPlaneacionAnualInternas("040202", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If
        ' The report parameters are set on every request, postbacks included, so the viewer's
        ' report is re-filtered each time.
        Dim ReporteTipoAuditoria As Com.Alvozo.Reportes.TipoAuditoria = rvTipoAuditoria.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            ' The audit-type filter is forced to 0, the same value respuestasFactor passes for
            ' whichever filter it is not using.
            ReporteTipoAuditoria.IdTipoAuditoria = 0
            ReporteTipoAuditoria.IdEmpresa = Request("IdEmpresa")
            ReporteTipoAuditoria.AnnoFiscal = Request("PeriodoFiscal")

            idEmpresa = Request("IdEmpresa")
        End If
    End Sub
End Class
