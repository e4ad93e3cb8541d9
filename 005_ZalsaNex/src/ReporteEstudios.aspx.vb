Imports Com.Alvozo.Reportes
Imports LogicaNegocio

Public Class ReporteEstudios
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The company filter is applied on every request, postbacks included, while the header is
        ' built only on the first load.
        Dim rep As Com.Alvozo.Reportes.ReporteEstudios = CType(rvEstudios.Report, Com.Alvozo.Reportes.ReporteEstudios)
        If Not IsNothing(Request("IdEmpresa")) Then
            rep.IdEmpresa = Request("IdEmpresa")
        End If
        If Not IsPostBack Then
            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            ' Uses menu code 00 at level 0 and route 0404, unlike the 0403 and 0404 menus at
            ' levels 8 and 6 on the other report pages.
            audap.CargarMenu("00", 0, url, 0, Request("IdEmpresa"))
            audap.RutaPagina("0404", url)
        End If
    End Sub

End Class
