Imports Com.Alvozo.Reportes
Imports LogicaNegocio

Public Class ReporteAmenzaControl
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' ReporteAmenazaControl is resolved through the Imports, while other pages qualify the
            ' report type with its full namespace.
            Dim rep As ReporteAmenazaControl = CType(rvAmenazaControl.Report, ReporteAmenazaControl)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
            End If
            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            ' This link carries no idEstudio, even though the mod branch below passes the
            ' request's study id to CargarMenu.
            Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            If String.IsNullOrEmpty(Request("mod")) Then
                audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
                audap.RutaPagina("0403020203", url)
            Else
                ' Only mod=ar yields the 0404 menu and the 04040304 route. Other non-empty values
                ' send empty codes.
                audap.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, url, Request("IdEstudio"), Request("IdEmpresa"))
                audap.RutaPagina(IIf(Request("mod") = "ar", "04040304", ""), url)
            End If

        End If
    End Sub

End Class
