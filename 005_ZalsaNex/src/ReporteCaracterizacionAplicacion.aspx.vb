Imports Com.Alvozo.Reportes
Public Class ReporteCaracterizacionAplicacion
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Parameters are set only on the first request; postbacks skip this block.
            Dim rpt As Com.Alvozo.Reportes.ReporteCaracterizacionAplicacion = rvReporteCaracterizacionAplicacion.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
                ' IdEstudio is copied whenever IdEmpresa exists, even if IdEstudio itself is
                ' absent.
                rpt.IdEstudio = Request("IdEstudio")
            End If
        End If
    End Sub
End Class
