' Configures the noncompliance-reasons-by-site report on the first request and builds the menu and
' breadcrumb. A data check runs on every request and swaps the viewer for a no-data label when the
' report class reports nothing for the stage and study.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class MotivosIncumplimientoporSitio
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The name is fully qualified because this page class has the same name as the report
            ' class.
            Dim MotivosSitio As Com.Alvozo.Reportes.MotivosIncumplimientoporSitio = rvMotivos.Report
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                MotivosSitio.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                MotivosSitio.IdEstudio = CInt(Request.Item("IdEstudio"))
                MotivosSitio.IdEtapa = Left(Request("id"), 6)
                MotivosSitio.PageSettings.Landscape = True
            End If
            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            master.RutaPagina("0404060201", ruta)
        End If
        ' This runs outside the first-load block, so it runs on postbacks too. A missing idEstudio
        ' becomes 0.
        ExisteInfo(CInt(Request.Item("idEstudio")), Left(Request("id"), 6))
    End Sub
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim MotivosSitio As Com.Alvozo.Reportes.MotivosIncumplimientoporSitio = rvMotivos.Report
        ' The method takes study then stage, but the report's check takes stage then study, so the
        ' order is swapped here on purpose to match that signature.
        Dim result As Boolean = Com.Alvozo.Reportes.MotivosIncumplimientoporSitio.ExisteInfo(IdEtapa, IdEstudio)
        If result = False Then
            Me.lblNoInfo.Visible = True
            Me.rvMotivos.Visible = False
        End If
    End Sub
End Class
