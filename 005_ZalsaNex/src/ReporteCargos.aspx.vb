Imports Com.Alvozo.Reportes
Imports LogicaNegocio

''' <summary>
''' Code-behind for the page with rvCargos. On first load it filters the report by company and
''' builds a header under menu 0403, route 0403020106.
''' </summary>
Public Class ReporteCargos
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep As Com.Alvozo.Reportes.ReporteCargos = CType(rvCargos.Report, Com.Alvozo.Reportes.ReporteCargos)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
            End If
            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            ' The link built here carries only company and user ids, so pages reached from it get
            ' no study id.
            Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
            audap.RutaPagina("0403020106", url)

        End If
    End Sub

End Class
