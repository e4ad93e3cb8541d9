Imports Com.Alvozo.Reportes
Public Class ReporteObjetivosControl
    Inherits BasePage
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rpt As Com.Alvozo.Reportes.ReporteObjetivosControl = rvObjetivosControl.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
            End If

            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            ' Unlike the plain reports, the link also carries idEstudio, so both menu variants
            ' receive the study context.
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            ' An empty or absent mod selects the 0403 menu with study 0; any other mod value
            ' selects the 0404 menu and passes idEstudio instead.
            If String.IsNullOrEmpty(Request("mod")) Then
                encabezado.CargarMenu("0403", 8, vinculo, 0, Request("IdEmpresa"))
                encabezado.RutaPagina("0403020205", vinculo)
            Else
                ' Here idEstudio and idEmpresa go through unconverted, as request strings.
                encabezado.CargarMenu("0404", 6, vinculo, Request("idEstudio"), Request("idEmpresa"))
                encabezado.RutaPagina("04040405", vinculo)
            End If
        End If
    End Sub
End Class
