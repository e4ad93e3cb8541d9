Imports Com.Alvozo.Reportes

Partial Public Class MotivoNoConformidad
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets up the nonconformity report and the menu on the first load; postbacks leave both as
    ''' they are.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep = CType(rvNoConformidad.Report, Com.Alvozo.Reportes.MotivoNoConformidad)
            ' Only IdEmpresa is checked; IdEstudio passes through unvalidated, and landscape
            ' applies only in this branch.
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                rep.IdEstudio = Request("IdEstudio")
                rep.PageSettings.Landscape = True
            End If

            Dim mPagina = CType(Master, EncabezadoAudap)
            ' Empty values replace missing keys in the query string handed to the menu.
            Dim url = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            mPagina.CargarMenu("0404", 6, url, Request("IdEstudio"), Request("IdEmpresa"))
            ' Uses the same fixed breadcrumb as the checklist pages.
            mPagina.RutaPagina("0404070201", url)
        End If
    End Sub
End Class
