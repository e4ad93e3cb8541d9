Imports Com.Alvozo.Reportes

Public Class ReporteSegmentos
    Inherits BasePage
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rpt As Com.Alvozo.Reportes.ReporteSegmentos = rvSegmentos.Report
            ' This report is filtered by IdAgente, not IdEmpresa; the company id only goes into
            ' the header link.
            If Not IsNothing(Request("IdAgente")) Then
                rpt.IdAgente = Request("IdAgente")
            End If
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            ' An empty or missing mod keeps the 0403 menu; any value switches to 0404 with
            ' idEstudio as the study.
            If String.IsNullOrEmpty(Request("mod")) Then
                encabezado.CargarMenu("0403", 8, vinculo, 0, Request("idEmpresa"))
                encabezado.RutaPagina("0403020207", vinculo)
            Else
                encabezado.CargarMenu("0404", 6, vinculo, Request("idEstudio"), Request("IdEmpresa"))
                ' Route 04040305 is shared with ReporteVulnerabilidad's study mode.
                encabezado.RutaPagina("04040305", vinculo)
            End If
        End If
    End Sub
End Class
