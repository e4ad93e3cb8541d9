Imports Com.Alvozo.Reportes

Public Class ReporteRiesgoAmenaza
    Inherits BasePage
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rpt As Com.Alvozo.Reportes.ReporteRiesgoAmenaza = rvRiesgoAmenaza.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
            End If

            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            ' Here idEstudio comes last in the link, after idUsuario.
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            ' Without mod, the page shows the 0403 menu with study 0.
            If String.IsNullOrEmpty(Request("mod")) Then
                encabezado.CargarMenu("0403", 8, vinculo, 0, Request("IdEmpresa"))
                encabezado.RutaPagina("0403020202", vinculo)
            Else
                ' IIf evaluates both branches and returns Object; any mod other than "ar" passes
                ' an empty menu code, e.g. mod=x gives CargarMenu("", 6, ...).
                encabezado.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, vinculo, Request("idEstudio"), Request("idEmpresa"))
                ' The route code follows the same rule: 04040301 for mod=ar, otherwise empty.
                encabezado.RutaPagina(IIf(Request("mod") = "ar", "04040301", ""), vinculo)
            End If
        End If
    End Sub
End Class
