' Configures the summarized site, threat and control report on the first request, then builds the
' menu and breadcrumb. It passes only company and study, with no stage.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class SitioAmenazaControlResumido
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The report type is fully qualified because this page class has the same name.
            Dim SACR As Com.Alvozo.Reportes.SitioAmenazaControlResumido = rvSitioAmenazaControlResumido.Report
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                SACR.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                SACR.IdEstudio = CInt(Request.Item("IdEstudio"))
                SACR.PageSettings.Landscape = True
            End If

            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' A missing id becomes 0, and a non-numeric one throws.
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' This uses the same breadcrumb key as the detailed site, threat and control page.
            master.RutaPagina("0404060102", ruta)
        End If
    End Sub

End Class
