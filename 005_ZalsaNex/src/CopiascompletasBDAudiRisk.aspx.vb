Imports Com.Alvozo.Reportes.CopiascompletasBDAudiRisk

''' <summary>
''' Page for a report whose company filter comes from the request, shown in the rvCopiasCompletas
''' viewer under this application's master-page menu.
''' </summary>
Public Class CopiascompletasBDAudiRisk
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The viewer owns the report instance, so any property set on it here changes what the
        ' viewer renders on this request.
        Dim ReporteCopiascompletasBDAudirisk As Com.Alvozo.Reportes.CopiascompletasBDAudiRisk = rvCopiasCompletas.Report
        ' When IdEmpresa is absent, the report keeps its own IdEmpresa value, but the menu below
        ' is still built.
        If Not IsNothing(Request("IdEmpresa")) Then

            ReporteCopiascompletasBDAudirisk.IdEmpresa = Request("IdEmpresa")
        End If

        Dim MasterPage As EncabezadoAudap = Me.Master
        ' A missing parameter is Nothing, which & turns into an empty value, e.g.
        ' "?idEmpresa=&idEstudio=...".
        Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
        MasterPage.CargarMenu("0401", 8, ParametrosMenu, 0, Request("IdEmpresa"))
        MasterPage.RutaPagina("04010301", ParametrosMenu)
    End Sub

End Class
