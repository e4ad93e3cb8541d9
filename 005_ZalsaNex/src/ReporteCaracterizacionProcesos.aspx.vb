Imports Com.Alvozo.Reportes

''' <summary>
''' Process characterization page that sets company and study on the audCaracterizacionProcesos
''' report behind the viewer.
''' </summary>
Public Class ReporteCaracterizacionProcesos
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Unlike the other report pages here, no master header menu or page path is configured.
        If Not IsPostBack Then

            Dim reporte As Com.Alvozo.Reportes.audCaracterizacionProcesos = CType(rvReporteCaracterizacionProcesos.Report, Com.Alvozo.Reportes.audCaracterizacionProcesos)
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
            End If

        End If
    End Sub

End Class
