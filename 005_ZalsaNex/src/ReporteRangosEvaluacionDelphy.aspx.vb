Imports System.Web.UI
Imports Com.Alvozo.Reportes
Partial Public Class ReporteRangosEvaluacionDelphy
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack() Then
            ' Unlike most pages here, this class derives straight from System.Web.UI.Page, yet the
            ' loading steps are the same: filters on first load, then menu and path.
            Dim reporte As Com.Alvozo.Reportes.ReporteRangosEvaluacionDelphy = Me.rvReporteRangosEvaluacionDelphy.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = Request("IdEmpresa")
                reporte.IdEstudio = Request("IdEstudio")
            End If

            Dim maestra As EncabezadoAudap = Master
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
            ' Passes Request("idEstudio") where other pages pass "IdEstudio"; lookups ignore case,
            ' so the same study value reaches CargarMenu.
            maestra.CargarMenu("0404", 6, ruta, Request("idEstudio"), Request("IdEmpresa"))
            maestra.RutaPagina("04040302", ruta)
        End If
    End Sub

End Class
