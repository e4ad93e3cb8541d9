Imports Com.Alvozo.Reportes.AmenazaSeleccionadaE6

Public Class AmenazaSustantivaE6
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Everything below is skipped on postbacks, so only the first request configures the report,
    ''' the menu and the path.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim reporte As Com.Alvozo.Reportes.AmenazaSeleccionadaE6 = CType(rvAmenazaE6.Report, Com.Alvozo.Reportes.AmenazaSeleccionadaE6)

            ' Without IdEmpresa the report keeps its own default ids and orientation; with it,
            ' both ids are converted by CInt, which throws on non-numeric text.
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
                reporte.PageSettings.Landscape = True
            End If

            Dim mstDatos As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strReturnTo As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            mstDatos.CargarMenu("0404", 6, strReturnTo, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            ' Passes the same fixed path code as the E5 page, with the return query string built
            ' just above.
            mstDatos.RutaPagina("0404070102", strReturnTo)
        End If
    End Sub
End Class
