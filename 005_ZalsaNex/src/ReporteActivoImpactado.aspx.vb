Imports Com.Alvozo.Reportes
Imports LogicaNegocio

Public Class ReporteActivoImpactado
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Casting the viewer's Report to the concrete type exposes IdEmpresa. The company
            ' filter is set only when the request carries that key; otherwise the report keeps its
            ' default.
            Dim rep As Com.Alvozo.Reportes.ReporteActivoImpactado = CType(rvActivoImpactado.Report, Com.Alvozo.Reportes.ReporteActivoImpactado)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
            End If

            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' An absent or empty mod puts the page under menu 0403 with study 0. Any other mod
            ' value uses menu 0404 and passes the request's study id.
            If String.IsNullOrEmpty(Request("mod")) Then
                audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
                audap.RutaPagina("0403020206", url)
            Else
                audap.CargarMenu("0404", 6, url, Request("IdEstudio"), Request("idEmpresa"))
                audap.RutaPagina("04040305", url)
            End If


        End If
    End Sub

End Class
