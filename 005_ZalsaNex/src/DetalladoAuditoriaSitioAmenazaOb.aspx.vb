Imports Com.Alvozo.Reportes

Public Class DetalladoAuditoriaSitioAmenazaOb
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' MatrizDinamica resolves through the Imports of Com.Alvozo.Reportes, so it names the
            ' same type as the fully qualified declaration.
            Dim reporte As Com.Alvozo.Reportes.MatrizDinamica = CType(rvInformeAuditoria.Report, MatrizDinamica)

            ' Only the two ids are set; orientation is left at the report's default.
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
            End If

            Dim mstDatos As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strReturnTo As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            mstDatos.CargarMenu("0404", 6, strReturnTo, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            ' Same fixed path code as the AlcancePruebaSustantiva page, with menu arguments
            ' identical to it as well.
            mstDatos.RutaPagina("0404070103", strReturnTo)
        End If
    End Sub
End Class
