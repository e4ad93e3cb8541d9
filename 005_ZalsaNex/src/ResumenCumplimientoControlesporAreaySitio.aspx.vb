' Configures the compliance summary by area and site on the first request, then builds the menu
' and a fixed breadcrumb. Postbacks redo none of these steps.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class ResumenCumplimientoControlesporAreaySitio
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim ControlesAVerificar As ReporteResultadosEvaluacionporAreaySitio = rvControlesAVerificar.Report
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ControlesAVerificar.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                ControlesAVerificar.IdEstudio = CInt(Request.Item("IdEstudio"))
                ' The stage is the first six characters of id, and it is empty when id is absent.
                ControlesAVerificar.IdEtapa = Left(Request("id"), 6)
                ' The AS code sets which summary level this report produces, as opposed to AC and
                ' SA on the sibling pages.
                ControlesAVerificar.NivelInforme = "AS"
                ControlesAVerificar.PageSettings.Landscape = True
            End If

            Dim master As EncabezadoAudap = Me.Master

            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' The conversion rules match the other pages: missing gives 0 and non-numeric throws.
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' This breadcrumb key is 0404060301, where the consolidated page uses 0404060302.
            master.RutaPagina("0404060301", ruta)
        End If
    End Sub
End Class
