' Shows the application-characterization report for the study in the request. All the work happens
' on the first load: building the menu and page path, giving the report company and study, and
' checking whether the study has data, which hides the viewer and shows a notice when it has none.
' The report receives no audit type.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Public Class audCaracterizacionAplicacion
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim menuMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String
            ruta = "?" & "idEmpresa=" & Request("IdEmpresa") & _
                                   "&" & "idEstudio=" & Request("idEstudio") & _
                                   "&" & "idUsuario=" & Request("idUsuario")
            menuMaster.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ' This page-path code is the same one the process-characterization page uses.
            menuMaster.RutaPagina("04040202", ruta)

            Dim rptCaracterizacionProcesos As Com.Alvozo.Reportes.audCaracterizacionAplicacion = rvReporteCaracterizacionAplicacion.Report
            ' The report parameters are set only on the first load, never on postbacks.
            If Not IsNothing(Request("IdEmpresa")) Then
                rptCaracterizacionProcesos.IdEmpresa = CInt(Request("IdEmpresa"))
                rptCaracterizacionProcesos.IdEstudio = CInt(Request("IdEstudio"))
            End If
            ' The check runs even without IdEmpresa, because it needs only the study id.
            ExisteInfo(CInt(Request("idEstudio")))
        End If
    End Sub
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer)

        Dim rptCaracterizacionProcesos As Com.Alvozo.Reportes.audCaracterizacionAplicacion = rvReporteCaracterizacionAplicacion.Report
        Dim hay As Boolean
        hay = rptCaracterizacionProcesos.ExisteInfo(IdEstudio)
        ' When there is no data, the notice is shown in place of the viewer.
        If hay = False Then
            lblNoInfo.Visible = True
            rvReporteCaracterizacionAplicacion.Visible = False
        End If
    End Sub
End Class
