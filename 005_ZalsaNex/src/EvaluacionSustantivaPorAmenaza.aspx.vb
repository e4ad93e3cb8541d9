Imports Com.Alvozo.Reportes

Partial Public Class EvaluacionSustantivaPorAmenaza
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the report viewer's parameters and the page menu on the first request only; postbacks
    ''' keep the state the viewer already holds.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep = CType(rvEvaluacionSustantivaPorAmenaza.Report, Com.Alvozo.Reportes.EvaluacionSustantivaPorAmenaza)
            ' Only IdEmpresa is tested; once it is present, IdEstudio and IdSitio are copied as
            ' they come, even if those keys are absent.
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                rep.IdEstudio = Request("IdEstudio")
                rep.IdSitio = Request("IdSitio")
            End If

            Dim mPagina = CType(Master, EncabezadoAudap)
            ' A missing key adds an empty value, e.g. "?idEmpresa=&idEstudio=5&idUsuario=".
            Dim url = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            mPagina.CargarMenu("0404", 8, url, Request("idEstudio"), Request("IdEmpresa"))
            mPagina.RutaPagina("0404070204", url)
        End If
    End Sub

End Class
