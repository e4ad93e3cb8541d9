Imports Com.Alvozo.Reportes
Partial Public Class ReporteRiesgoInherentePorCategoriaRiesgo
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack() Then
            Dim reporte As Com.Alvozo.Reportes.ReporteRiesgoInherentePorCategoriaRiesgo = Me.rvReporteRiesgoInherentePorCategoriaRiesgo.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = Request("IdEmpresa")
                reporte.IdEstudio = Request("IdEstudio")
                ' Besides company and study, this report takes a related study and a view
                ' selector; both are copied straight from the request with no presence check or
                ' validation.
                reporte.IdEstudioRelacionado = Request("IdEstudioRelacionado")
                reporte.VistaReporte = Request("VistaReporte")
            End If

            Dim maestra As EncabezadoAudap = Master
            ' For IdEmpresa=5, idUsuario=2, IdEstudio=9, IdEstudioRelacionado=12 the route is
            ' "?idEmpresa=5&idUsuario=2&idEstudio=9"; the related study and view selector are not
            ' carried into it.
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
            maestra.CargarMenu("0404", 6, ruta, Request("IdEstudio"), Request("IdEmpresa"))
            maestra.RutaPagina("04040306", ruta)
        End If
    End Sub

End Class
