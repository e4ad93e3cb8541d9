Imports Com.Alvozo.Reportes.Criterio

Public Class Criterio
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything here runs only on the first request, so on a postback the report's IdEmpresa
        ' is not assigned again.
        If Not IsPostBack Then
            Dim ReporteCriterio As Com.Alvozo.Reportes.Criterio = rvCriterio.Report
            If Not IsNothing(Request("IdEmpresa")) Then

                ReporteCriterio.IdEmpresa = Request("IdEmpresa")
            End If

            Dim MasterPage As EncabezadoAudap = Me.Master
            ' Request lookups ignore key case, so "idEmpresa" here reads the same value as
            ' "IdEmpresa" above.
            Dim ParametrosMenu = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario")
            MasterPage.CargarMenu("0403", 8, ParametrosMenu, 0, Request("idEmpresa"))
            ' The page-path code is taken from the "id" request parameter rather than a fixed
            ' code, so the calling link decides it.
            MasterPage.RutaPagina(Request("id"), ParametrosMenu)
        End If
    End Sub

End Class
