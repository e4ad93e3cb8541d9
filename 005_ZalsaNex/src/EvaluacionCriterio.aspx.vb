Imports Com.Alvozo.Reportes

Public Class EvaluacionCriterio
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim reporte As Com.Alvozo.Reportes.EvaluacionCriterio = CType(rvEvaluacion.Report, Com.Alvozo.Reportes.EvaluacionCriterio)

            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
            End If

            Dim mstDatos As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' Parameter order here is idEmpresa, idEstudio, idUsuario; values 3, 12, 7 give
            ' ?idEmpresa=3&idEstudio=12&idUsuario=7.
            Dim strReturnTo As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' Second argument 8 is shared with the other Evaluacion pages; absent ids become 0
            ' through CInt.
            mstDatos.CargarMenu("0404", 8, strReturnTo, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ' The path code is the request's id as given, so it is Nothing when id is absent.
            mstDatos.RutaPagina(Request("id"), strReturnTo)
        End If
    End Sub
End Class
