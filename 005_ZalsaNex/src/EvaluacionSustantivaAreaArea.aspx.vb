Imports Com.Alvozo.Reportes

Public Class EvaluacionSustantivaAreaArea
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' The short name EvaluacionAreaArea resolves through the Imports; the viewer must hold
            ' that report type or CType throws.
            Dim reporte As Com.Alvozo.Reportes.EvaluacionAreaArea = CType(rvEvaluacion.Report, EvaluacionAreaArea)

            ' Only the ids are set; the report's orientation stays at its default.
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
            End If

            Dim mstDatos As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strReturnTo As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' Menu argument 8 matches the other Evaluacion pages, and the path code is fixed.
            mstDatos.CargarMenu("0404", 8, strReturnTo, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            mstDatos.RutaPagina("0404070301", strReturnTo)
        End If
    End Sub
End Class
