Imports Com.Alvozo.Reportes

Partial Public Class ReporteAmenazasEscenarioDependencia
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack() Then
            ' Obtains the report object already attached to the viewer control so its filter
            ' properties can be set before it renders; this block runs only on the first load, not
            ' on postbacks.
            Dim objReporte As Com.Alvozo.Reportes.ReporteAmenazasEscenarioDependencia = rvReporteAmenazasEscenarioDependencia.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                objReporte.IdEmpresa = Request("IdEmpresa")
                objReporte.IdEstudio = Request("IdEstudio")
            End If

            Dim maestra As EncabezadoAudap = Master
            ' For IdEmpresa=5, idUsuario=2, IdEstudio=9 this builds
            ' "?idEmpresa=5&idUsuario=2&idEstudio=9", which both master-page calls receive.
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
            maestra.CargarMenu("0404", 6, ruta, Request("IdEstudio"), Request("IdEmpresa"))
            maestra.RutaPagina("04040401", ruta)
        End If
    End Sub
End Class
