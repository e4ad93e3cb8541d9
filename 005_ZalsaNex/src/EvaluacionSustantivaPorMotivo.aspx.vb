Imports Com.Alvozo.Reportes

Partial Public Class EvaluacionSustantivaPorMotivo
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets up the report and the menu on the first request only, the same way as the threat view
    ''' but without a site filter.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep = CType(rvEvaluacionSustantivaPorMotivo.Report, Com.Alvozo.Reportes.EvaluacionSustantivaPorMotivo)
            ' IdEmpresa alone decides whether the report gets parameters; IdEstudio is copied
            ' unchecked.
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                rep.IdEstudio = Request("IdEstudio")
            End If

            Dim mPagina = CType(Master, EncabezadoAudap)
            ' Request lookups ignore case, so "idEstudio" and "IdEstudio" read the same value.
            Dim url = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            mPagina.CargarMenu("0404", 8, url, Request("idEstudio"), Request("IdEmpresa"))
            ' The breadcrumb code is fixed, so it does not depend on the incoming "id".
            mPagina.RutaPagina("0404070204", url)
        End If
    End Sub

End Class
