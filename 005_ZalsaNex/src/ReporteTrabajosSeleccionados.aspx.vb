Imports Com.Alvozo.Reportes.ReporteTrabajosSeleccionados

Public Class ReporteTrabajosSeleccionados
    Inherits BasePage
    ''' <summary>
    ''' Set from IdEmpresa in Page_Load when present; otherwise stays 0.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Unlike the IsPostBack-guarded pages, this page rebuilds the menu and the path and resets the
    ''' report on every request, including postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MasterPage As EncabezadoAudap = Me.Master
        ' moduloplaneacion is fixed at 1 here, matching the internal branch in respuestasFactor
        ' that also calls CargarMenuPlaneacionAnualInternas.
        Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        MasterPage.CargarMenuPlaneacionAnualInternas("040202", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))
        MasterPage.RutaPagina("0402020301", ParametrosMenu)

        Dim ReporteTrabajosSeleccionados As Com.Alvozo.Reportes.ReporteTrabajosSeleccionados = rvRespuestaFactor.Report
        ' Without IdEmpresa, neither the company nor the fiscal year is set on the report.
        If Not IsNothing(Request("IdEmpresa")) Then
            ReporteTrabajosSeleccionados.IdEmpresa = Request("IdEmpresa")
            ReporteTrabajosSeleccionados.AnnoFiscal = Request("PeriodoFiscal")
            idEmpresa = Request("IdEmpresa")
        End If
    End Sub
End Class
