Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' On the first load, gives the report in rvTecnicaCifra its company and study, and builds the menu
''' and breadcrumb.
''' </summary>
Public Class TecnicaCifra
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim objReportes As Com.Alvozo.Reportes.TecnicaCifra = rvTecnicaCifra.Report
            ' No stage is set for this report, only company and study, and only when IdEmpresa is
            ' present.
            If Not IsNothing(Request("IdEmpresa")) Then
                objReportes.IdEmpresa = CType(Request("IdEmpresa"), Integer)
                objReportes.IdEstudio = CType(Request("IdEstudio"), Integer)
                objReportes.PageSettings.Landscape = True
            End If
            Dim Mpmaster As EncabezadoAudap = Me.Master
            Dim Qstring As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' CInt throws on non-numeric IdEstudio or IdEmpresa.
            Mpmaster.CargarMenu("0404", 6, Qstring, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            Mpmaster.RutaPagina("0404070103", Qstring)
        End If
    End Sub

End Class
