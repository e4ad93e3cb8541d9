Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.Core
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Reporting

Public Class AvanceAuditoriaporEtapa
    Inherits BasePage

    ''' <summary>
    ''' Company id parsed from the query string. Its default is 0 when IdEmpresa is not sent.
    ''' </summary>
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Menu and breadcrumb setup happens once, on the first request, not on postbacks.
        If Not IsPostBack Then
            Dim _Master As EncabezadoAudap = Me.Master
            ' A missing parameter leaves an empty value in the URL, e.g. "&idEstudio=".
            Dim URL As String = ("?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            _Master.CargarMenu("0404", 8, URL, Request("idEstudio"), Request("IdEmpresa"))
            _Master.RutaPagina(Request("id"), URL)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' Reached on every request. DirectCast fails if the viewer's report is of another type.
        Dim ReporteAvanceAuditoria As Com.Alvozo.Reportes.AvanceAuditoriaporEtapa = DirectCast(rvAvanceAuditoriaporEtapa.Report, Com.Alvozo.Reportes.AvanceAuditoriaporEtapa)

        If Not IsNothing(Request("IdEmpresa")) Then
            ReporteAvanceAuditoria.IdEmpresa = Request("IdEmpresa")
            ReporteAvanceAuditoria.IdEstudio = Request("idEstudio")
            ' The stage is the first six characters of id, so "0404010106" yields "040401".
            ReporteAvanceAuditoria.IdEtapa = Left(Request("id"), 6)
            idEmpresa = Request("IdEmpresa")
        End If

    End Sub

End Class
