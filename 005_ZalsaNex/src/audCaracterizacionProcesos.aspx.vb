' Shows the process-characterization report for the study in the request. On the first load only,
' it builds the menu and page path, passes company and study to the report, and asks the report
' whether the study has data. A notice replaces the viewer when there is none. The audit type is
' never set.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Public Class audCaracterizacionProcesos
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim menuMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String
            ruta = "?" & "idEmpresa=" & Request("IdEmpresa") & _
                                   "&" & "idEstudio=" & Request("idEstudio") & _
                                   "&" & "idUsuario=" & Request("idUsuario")
            menuMaster.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ' This page-path code is the same one the application-characterization page uses.
            menuMaster.RutaPagina("04040202", ruta)

            Dim rptCaracterizacionProcesos As Com.Alvozo.Reportes.audCaracterizacionProcesos = rvReporteCaracterizacionProcesos.Report
            ' The parameters are set only on the first load; postbacks leave them untouched.
            If Not IsNothing(Request("IdEmpresa")) Then
                rptCaracterizacionProcesos.IdEmpresa = CInt(Request("IdEmpresa"))
                rptCaracterizacionProcesos.IdEstudio = CInt(Request("IdEstudio"))
            End If
            ' The check depends only on idEstudio, so it runs whether or not IdEmpresa is present.
            ExisteInfo(CInt(Request("idEstudio")))
        End If
    End Sub
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer)
        Dim rptCaracterizacionProcesos As Com.Alvozo.Reportes.audCaracterizacionProcesos = rvReporteCaracterizacionProcesos.Report
        Dim hay As Boolean
        hay = rptCaracterizacionProcesos.ExisteInfo(IdEstudio)
        If hay = False Then
            lblNoInfo.Visible = True
            rvReporteCaracterizacionProcesos.Visible = False
        End If
    End Sub
End Class
