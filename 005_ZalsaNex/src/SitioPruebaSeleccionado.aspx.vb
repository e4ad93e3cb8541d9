Imports Com.Alvozo.Reportes

Public Class SitioPruebaSeleccionado
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim reporte As Com.Alvozo.Reportes.SitioPruebaSeleccionado = CType(rvSitioPruebaSeleccionado.Report, Com.Alvozo.Reportes.SitioPruebaSeleccionado)

            If Not IsNothing(Request("IdEmpresa")) Then

                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
                ' IdEtapa is the first six characters of id: 0404060101 gives 040406, a shorter id
                ' is kept whole, and a missing id gives an empty string.
                reporte.IdEtapa = Left(Request("id"), 6)
                ' Landscape is set only inside this branch, so without IdEmpresa the report keeps
                ' its default orientation.
                reporte.PageSettings.Landscape = True
            End If

            Dim mstDatos As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' Request keys match regardless of case, so IdEstudio here reads the same value as
            ' idEstudio elsewhere.
            Dim strReturnTo As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            mstDatos.CargarMenu("0404", 6, strReturnTo, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            ' The path code is fixed and does not follow the request's id, even though id feeds
            ' IdEtapa above.
            mstDatos.RutaPagina("0404060101", strReturnTo)
        End If
    End Sub
End Class
