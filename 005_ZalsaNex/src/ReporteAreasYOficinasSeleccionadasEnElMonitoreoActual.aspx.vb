Imports Telerik.ReportViewer
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes.SitioPruebaSeleccionadoE7
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Reportes.Core.Reportes
''' <summary>
''' Page that configures the report held by its viewer and fills the shared menu header; unlike the
''' other report pages in this set, it derives directly from System.Web.UI.Page instead of BasePage.
''' </summary>
Public Class ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' All setup runs only on the first request, so postbacks re-apply neither the report
        ' parameters nor the menu.
        If Not IsPostBack Then
            Dim rptSitios As Com.Alvozo.Reportes.SitioPruebaSeleccionadoE7
            rptSitios = CType(rvReporteAreasYOficinasSeleccionadasEnElMonitoreoActual.Report, Com.Alvozo.Reportes.SitioPruebaSeleccionadoE7)
            ' Only IdEmpresa is checked, so IdEstudio is assigned Nothing whenever the request
            ' lacks it.
            If Not IsNothing(Request("IdEmpresa")) Then
                rptSitios.IdEmpresa = Request("IdEmpresa")
                rptSitios.IdEstudio = Request("IdEstudio")
            End If

            Dim objInfoPage As EncabezadoAudap
            objInfoPage = CType(Me.Master, EncabezadoAudap)
            Dim strMenu As String
            ' Request key lookups ignore case, and a missing key adds empty text; for example,
            ' idEmpresa=3, idUsuario=7 and idEstudio=12 give
            ' ?idEmpresa=3&idUsuario=7&idEstudio=12.
            strMenu = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' Passes the Sitios tab, while the other report pages pass Reportes.
            objInfoPage.CargarMenu("0404", E_TabMenu.Sitios, strMenu, Request("IdEstudio"), Request("IdEmpresa"))
            objInfoPage.RutaPagina("04040601", strMenu)
        End If
    End Sub

End Class
