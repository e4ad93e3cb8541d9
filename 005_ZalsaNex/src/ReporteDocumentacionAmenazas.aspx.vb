Imports Com.Alvozo.Reportes

''' <summary>
''' Threat documentation report page that feeds request ids to its viewer and loads the master page
''' menu.
''' </summary>
Public Class ReporteDocumentacionAmenazas
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then


            Dim reporte As Com.Alvozo.Reportes.ReporteDocumentacionAmenazas = CType(rvReporteDocumentacionAmenazas.Report, Com.Alvozo.Reportes.ReporteDocumentacionAmenazas)
            ' Both ids are parsed with CInt only when IdEmpresa is present, and the report is left
            ' unchanged otherwise.
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
            End If
            Dim objEnc As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The query string is rebuilt from raw request values, with the user id passed through
            ' as given.
            Dim url = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            objEnc.CargarMenu("0404", 6, url, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            objEnc.RutaPagina("04040305", url)

        End If
    End Sub

End Class
