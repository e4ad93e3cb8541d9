' Configures the compliance summary by site and threat on the first request, then builds the menu
' and breadcrumb. Report parameters are set only when IdEmpresa is in the query string.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class ResumenCumplimientoControlesporSitioyAmenaza
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim ControlesAVerificar As ReporteResultadosEvaluacionporSitioyAmenaza = rvControlesAVerificar.Report
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ControlesAVerificar.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                ControlesAVerificar.IdEstudio = CInt(Request.Item("IdEstudio"))
                ControlesAVerificar.IdEtapa = Left(Request("id"), 6)
                ' SA is this page's summary level code, distinct from AC and AS on the sibling
                ' pages.
                ControlesAVerificar.NivelInforme = "SA"
                ControlesAVerificar.PageSettings.Landscape = True
            End If

            Dim master As EncabezadoAudap = Me.Master

            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' Missing ids convert to 0, and non-numeric ids throw InvalidCastException.
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' This shares breadcrumb key 0404060204 with the reasons-by-site-and-threat page.
            master.RutaPagina("0404060204", ruta)
        End If
    End Sub
End Class
