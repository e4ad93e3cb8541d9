Imports Telerik.ReportViewer
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes.SitioPruebaSeleccionadoE7
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Reportes.Core.Reportes
''' <summary>
''' Page that fills the menu header first and then passes the request's company and study values to
''' the report held by its viewer.
''' </summary>
Public Class ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios
    Inherits BasePage

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' None of this runs on postback, so the menu and report parameters are set once per page
        ' load from the initial request only.
        If Not IsPostBack Then
            Dim objInfoPage As EncabezadoAudap
            Dim strMenu As String
            Dim rptSitios As Com.Alvozo.Reportes.ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios
            objInfoPage = CType(Me.Master, EncabezadoAudap)
            ' Lookups ignore key case, and absent keys concatenate as empty text; for example,
            ' idEmpresa=3, idUsuario=7 and idEstudio=12 yield
            ' ?idEmpresa=3&idUsuario=7&idEstudio=12.
            strMenu = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            objInfoPage.CargarMenu("0404", E_TabMenu.Reportes, strMenu, Request("idEstudio"), Request("IdEmpresa"))
            objInfoPage.RutaPagina("04040501", strMenu)

            ' CType throws InvalidCastException if the viewer is bound to a report of another
            ' type.
            rptSitios = CType(rvReporteGuiaParaIdentificarAplicacionControlesPorEscenarios.Report, Com.Alvozo.Reportes.ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios)

            ' The IdEmpresa check also guards IdEstudio, which can therefore be set to Nothing.
            If Not IsNothing(Request("IdEmpresa")) Then
                rptSitios.IdEmpresa = Request("IdEmpresa")
                rptSitios.IdEstudio = Request("IdEstudio")

            End If
        End If
    End Sub

End Class
