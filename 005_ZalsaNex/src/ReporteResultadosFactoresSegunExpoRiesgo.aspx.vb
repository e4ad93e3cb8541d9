Imports Com.Alvozo.Reportes.ReporteResultadosFactoresSegunExpoRiesgo

Public Class ReporteResultadosFactoresSegunExpoRiesgo
    Inherits BasePage
    ''' <summary>
    ''' The two fields hold the companies swapped relative to the query: idEmpresa gets
    ''' IdEmpresaAuditada and idEmpresaAuditora gets IdEmpresa.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEmpresaAuditora As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MasterPage As EncabezadoAudap = Me.Master
        Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        MasterPage.CargarMenuPlaneacionAnualExternas("040201", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))
        MasterPage.RutaPagina("0402010202", ParametrosMenu)

        Dim ReporteResultadosFactoresSegunExpoRiesgo As Com.Alvozo.Reportes.ReporteResultadosFactoresSegunExpoRiesgo = rvResultadosFactoresPorExpoRiesgo.Report
        ' The guard is on IdEmpresaAuditada, so a request with only IdEmpresa leaves every report
        ' property untouched.
        If Not IsNothing(Request("IdEmpresaAuditada")) Then
            ' The report's IdEmpresa is the audited company, while the request's own IdEmpresa
            ' becomes IdEmpresaAuditora.
            ReporteResultadosFactoresSegunExpoRiesgo.IdEmpresa = Request("IdEmpresaAuditada")
            ReporteResultadosFactoresSegunExpoRiesgo.IdEmpresaAuditora = Request("IdEmpresa")
            ReporteResultadosFactoresSegunExpoRiesgo.IdSector = Request("idSector")
            ReporteResultadosFactoresSegunExpoRiesgo.AnnoFiscal = Request("periodoFiscal")
            ReporteResultadosFactoresSegunExpoRiesgo.ModuloPlaneacion = Request("moduloPlaneacion")
            idEmpresa = Request("IdEmpresaAuditada")
            idEmpresaAuditora = Request("IdEmpresa")
            ' Landscape orientation is applied only when the report parameters were set.
            ReporteResultadosFactoresSegunExpoRiesgo.PageSettings.Landscape = True
        End If

        ' This runs even when the guard failed. The fields then stay 0, and a missing
        ' periodoFiscal also converts to 0 for the Int32 parameter; a non-numeric one throws
        ' InvalidCastException before the check.
        ExisteInfo(idEmpresa, idEmpresaAuditora, Request("periodoFiscal"))
    End Sub

    ''' <summary>
    ''' Asks the report whether it has data for the company pair and year. When it has none, the
    ''' viewer is hidden and lblNoInfo is shown. When data exists, both controls keep the visibility
    ''' the markup gives them.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Int32, ByVal IdEmpresaAuditora As Int32, ByVal annoFiscal As Int32)
        Dim ReporteResultadosFactoresSegunExpoRiesgo As Com.Alvozo.Reportes.ReporteResultadosFactoresSegunExpoRiesgo = rvResultadosFactoresPorExpoRiesgo.Report
        ' The local Boolean shares the method's name; inside the method, that name refers to the
        ' local, not to a recursive call.
        Dim ExisteInfo As Boolean = ReporteResultadosFactoresSegunExpoRiesgo.MostrarReporte(IdEmpresa, IdEmpresaAuditora, annoFiscal)

        If ExisteInfo = False Then
            lblNoInfo.Visible = True
            rvResultadosFactoresPorExpoRiesgo.Visible = False
        End If
    End Sub
End Class
