Imports Com.Alvozo.Reportes

Public Class ReporteTipoImpacto
    Inherits BasePage
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The report type is TipoImpacto; only the company filter is applied, and only when
            ' IdEmpresa is present.
            Dim rpt As Com.Alvozo.Reportes.TipoImpacto = rvTipoImpacto.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
            End If
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            ' Missing ids become empty text in the link.
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0403", 8, vinculo, 0, Request("IdEmpresa"))
            ' This route code matches the one in ReporteRangosPerdida.
            encabezado.RutaPagina("0403020211", vinculo)
        End If
    End Sub
End Class
