' Configures the site, threat and control report on the first request and builds the menu and
' breadcrumb. Unlike the stage-based pages, it passes only company and study.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class SitioAmenazaControl
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The name is fully qualified because the report class has the same name as this page.
            Dim SAC As Com.Alvozo.Reportes.SitioAmenazaControl = rvSitioAmenazaControl.Report
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                SAC.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                SAC.IdEstudio = CInt(Request.Item("IdEstudio"))
                ' No IdEtapa is set here, so the report gets no stage.
                SAC.PageSettings.Landscape = True
            End If



            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' This shares breadcrumb key 0404060102 with the summarized variant.
            master.RutaPagina("0404060102", ruta)
        End If

    End Sub
End Class
