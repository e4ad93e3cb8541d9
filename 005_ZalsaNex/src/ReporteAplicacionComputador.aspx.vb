Imports Com.Alvozo.Reportes
Imports LogicaNegocio

''' <summary>
''' Code-behind for the page with rvAplicacionComputador. Besides setting the company filter and the
''' header, it hides the viewer when the report reports no data.
''' </summary>
Public Class ReporteAplicacionComputador
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep As Com.Alvozo.Reportes.ReporteAplicacionComputador = CType(rvAplicacionComputador.Report, Com.Alvozo.Reportes.ReporteAplicacionComputador)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
            End If
            'Cargar el encabezado
            Dim audap As EncabezadoAudap = Me.Master
            Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
            audap.RutaPagina("0403020108", url)
            ' The data check runs only on the first request, after the filter and header are set
            ' up.
            ExisteInfo()
        End If

    End Sub

    Protected Sub ExisteInfo()
        Dim rep As Com.Alvozo.Reportes.ReporteAplicacionComputador = CType(rvAplicacionComputador.Report, Com.Alvozo.Reportes.ReporteAplicacionComputador)
        Dim existeReporte As Boolean
        ' Existence is asked through a shared method of the report class, not of the viewer's
        ' instance, and no company id is passed to it.
        existeReporte = Com.Alvozo.Reportes.ReporteAplicacionComputador.ExisteInfo()
        ' When there is nothing to show, the no-information label replaces the viewer. Otherwise
        ' both keep the visibility set in their markup.
        If Not existeReporte Then
            lblNoInfo.Visible = True
            rvAplicacionComputador.Visible = False
        End If

    End Sub
End Class
