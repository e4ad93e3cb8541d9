' Shows the report of regional auditors assigned to a study and stage, or a no-data label in place
' of the viewer. The menu and breadcrumb are built only on the first request. Report parameters
' and the data check run on every request, postbacks included, so the viewer is configured again
' each time.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class ListarAuditoresRegionalesAsignados
    Inherits BasePage

    Private idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String
            ruta = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenu("0404", 8, ruta, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' Unlike the sibling pages, the breadcrumb key here is the raw id parameter and not a
            ' fixed code.
            master.RutaPagina(Request("id"), ruta)

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If

        End If

        ' This sits outside the IsPostBack block, so the parameters are set again on every
        ' request.
        Dim ReporteAuditoresReg As AuditoresAsignadosporRegional = rvAuditoresAsignados.Report


        If Not IsNothing(Request.Item("IdEmpresa")) Then
            ReporteAuditoresReg.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            ReporteAuditoresReg.IdEstudio = CInt(Request.Item("idEstudio"))
            ReporteAuditoresReg.IdEtapa = Left(Request("id"), 6)
            idEmpresa = CInt(Request.Item("IdEmpresa"))
        End If
        ' The check runs even without IdEmpresa. A missing idEstudio becomes 0, and a non-numeric
        ' one throws.
        ExisteInfo(CInt(Request.Item("idEstudio")), Left(Request("id"), 6))
    End Sub

    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim ReporteAuditoresReg As AuditoresAsignadosporRegional = rvAuditoresAsignados.Report
        ' Only a False result changes visibility. True leaves the label and viewer as the markup
        ' declares them.
        Dim result As Boolean = AuditoresAsignadosporRegional.ExisteInfo(IdEstudio, IdEtapa)
        If result = False Then
            Me.lblNoInfo.Visible = True
            Me.rvAuditoresAsignados.Visible = False
        End If
    End Sub


End Class
