Imports Com.Alvozo.Reportes
Imports LogicaNegocio
Imports Comunes

Public Class ReporteRangosPerdida
    Inherits BasePage
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rpt As Com.Alvozo.Reportes.ReporteRangosPerdida = rvRangosPerdida.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
                ' idTipoImpacto is copied only alongside IdEmpresa, even when idTipoImpacto itself
                ' is missing.
                rpt.idTipoImpacto = Request("idTipoImpacto")
            End If
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0403", 8, vinculo, 0, Request("IdEmpresa"))
            ' Route 0403020211 is also used by ReporteTipoImpacto.
            encabezado.RutaPagina("0403020211", vinculo)
        End If
    End Sub
    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' Assigning to Integer converts the request string: a missing value gives 0, and
        ' non-numeric text throws InvalidCastException.
        Dim idEmpresa As Integer = Request("IdEmpresa")
        ' Redirects back to the list, forwarding company, impact type and user; e.g. IdEmpresa=7
        ' gives ListarRangosPerdida.aspx?IdEmpresa=7&idTipoImpacto=...&idUsuario=...
        Response.Redirect("ListarRangosPerdida.aspx?IdEmpresa=" & idEmpresa & "&idTipoImpacto=" & Request("idTipoImpacto") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
