Imports Com.Alvozo.Reportes
Imports Comunes
Imports LogicaNegocio

Public Class ReportePerfil
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rpt As ReporteUsuarioPerfil = rvReportePerfilUsuario.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
                ' IdPerfil is set only when IdEmpresa is present; a profile id alone is ignored.
                rpt.IdPerfil = Request("IdPerfil")
            End If

            Dim encabezado = CType(Me.Master, EncabezadoAudap)

            ' The user id is read under the key IdUsuario; request lookups ignore case, so
            ' idUsuario matches too.
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("IdUsuario")
            ' Menu 0401 with level 0 differs from the 0403 report pages.
            encabezado.CargarMenu("0401", 0, vinculo, 0, Request("IdEmpresa"))
            encabezado.RutaPagina("040101", vinculo)
        End If
    End Sub
End Class
