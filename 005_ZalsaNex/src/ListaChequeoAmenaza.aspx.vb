Imports Com.Alvozo.Reportes

Partial Public Class ListaChequeoAmenaza
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Passes company, study and site to the threat checklist report on the first load only.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep = CType(rvListaChequeoAmenaza.Report, Com.Alvozo.Reportes.ListaChequeoAmenaza)
            ' Sitio is copied without a check, so a missing value reaches the report as Nothing.
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                rep.IdEstudio = Request("IdEstudio")
                rep.Sitio = Request("Sitio")
                rep.PageSettings.Landscape = True
            End If

            Dim mPagina = CType(Master, EncabezadoAudap)
            ' Missing keys become empty values in the menu query string.
            Dim url = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            mPagina.CargarMenu("0404", 6, url, Request("IdEstudio"), Request("IdEmpresa"))
            ' Shares its breadcrumb code with the general checklist's non-"F" format.
            mPagina.RutaPagina("0404070201", url)
        End If
    End Sub

End Class
