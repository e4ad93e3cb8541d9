Imports Com.Alvozo.Reportes
Partial Public Class ReporteRiesgosCriticosAplicablesAlEGR
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack() Then
            ' The viewer here holds a SubReporteRiesgosCriticosAplicablesAlEGR, not a class named
            ' after this page, so the implicit conversion fails if the viewer is given another
            ' report.
            Dim reporte As Com.Alvozo.Reportes.SubReporteRiesgosCriticosAplicablesAlEGR = Me.rvReporteRiesgosCriticosAplicablesAlEGR.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = Request("IdEmpresa")
                reporte.IdEstudio = Request("IdEstudio")
            End If
        End If

        ' Menu and path setup sit outside the IsPostBack test, so they run on every request,
        ' including postbacks.
        Dim maestra As EncabezadoAudap = Master
        Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
        maestra.CargarMenu("0404", 6, ruta, Request("IdEstudio"), Request("IdEmpresa"))
        maestra.RutaPagina("04040303", ruta)

    End Sub

End Class
