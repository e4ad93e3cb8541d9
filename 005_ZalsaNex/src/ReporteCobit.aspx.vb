Imports Com.Alvozo.Reportes
Imports LogicaNegocio

Public Class ReporteCobit
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The viewer holds a CaracteristicaInformacion report, which is cast so the company
            ' filter can be applied.
            Dim rep As CaracteristicaInformacion = CType(rvCobit.Report, CaracteristicaInformacion)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
            End If
            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            Dim url As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario")
            audap.CargarMenu("0403", 8, url, 0, Request("idEmpresa"))
            ' The breadcrumb route comes from the request's id value rather than a fixed code, so
            ' the caller decides where the page appears. A missing id passes Nothing.
            audap.RutaPagina(Request("id"), url)
        End If
    End Sub

End Class
