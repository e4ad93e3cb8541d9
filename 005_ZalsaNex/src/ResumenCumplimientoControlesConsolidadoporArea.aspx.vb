' Configures the consolidated compliance summary report on the first request and then builds the
' menu and breadcrumb. The sibling summary pages follow the same steps and differ only in report
' class, NivelInforme code and breadcrumb key.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class ResumenCumplimientoControlesConsolidadoporArea
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim ControlesAVerificar As ReporteResultadosEvaluacionConsolidadoporArea = rvControlesAVerificar.Report
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ControlesAVerificar.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                ControlesAVerificar.IdEstudio = CInt(Request.Item("IdEstudio"))
                ControlesAVerificar.IdEtapa = Left(Request("id"), 6)
                ' NivelInforme takes a two-letter code that is fixed per page: AC here, AS and SA
                ' on the sibling summary pages.
                ControlesAVerificar.NivelInforme = "AC"
                ControlesAVerificar.PageSettings.Landscape = True
            End If

            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' A missing IdEstudio or IdEmpresa becomes 0, and a non-numeric one throws.
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' The breadcrumb is fixed and does not depend on the id parameter.
            master.RutaPagina("0404060302", ruta)
        End If
    End Sub
End Class
