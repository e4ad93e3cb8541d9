Imports Com.Alvozo.Reportes
Imports LogicaNegocio


''' <summary>
''' Code-behind for the page with rvCategoriasRiesgo. It supports the company menu and, when mod is
''' set, the study menu.
''' </summary>
Public Class ReporteCategoriasRiesgo
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            If String.IsNullOrEmpty(Request("mod")) Then
                audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
                audap.RutaPagina("0403020202", url)
            Else
                ' IIf picks 0404 and route 04040301 only for mod=ar. Other non-empty mod values
                ' give empty codes.
                audap.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, url, Request("idEstudio"), Request("idEmpresa"))
                audap.RutaPagina(IIf(Request("mod") = "ar", "04040301", ""), url)
            End If

            ' Report is assigned without CType, relying on implicit narrowing to
            ' audReporteCategoriasRiesgo. A report of a different type fails at this line at
            ' runtime.
            Dim rep As Com.Alvozo.Reportes.audReporteCategoriasRiesgo = rvCategoriasRiesgo.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
            End If
        End If

    End Sub

End Class
