Imports Com.Alvozo.Reportes
Partial Public Class ReportePerfileriesgoInherentePorCategoriaRiesgoNivel3
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack() Then
            Dim objReporte As Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorCategoriaRiesgoNivel3 = Me.rvReportePerfileriesgoInherentePorCategoriaRiesgoNivel3.Report
            ' IdEmpresa's presence is the only gate; when it is missing, none of the four filters
            ' are set and the report keeps whatever defaults its class gives them.
            If Not IsNothing(Request("IdEmpresa")) Then
                objReporte.IdEmpresa = Request("IdEmpresa")
                objReporte.IdEstudio = Request("IdEstudio")
                objReporte.IdCategoriaRiesgo = Request("IdCategoriaRiesgo")
                objReporte.IdNivel = Request("IdNivel")
            End If

            Dim maestra As EncabezadoAudap = Master
            ' Request keys are case-insensitive, so "idUsuario" and "IdEmpresa" match parameters
            ' sent with either capitalisation; IdCategoriaRiesgo and IdNivel are left out of this
            ' string.
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("IdEstudio")
            maestra.CargarMenu("0404", 6, ruta, Request("IdEstudio"), Request("IdEmpresa"))
            maestra.RutaPagina("0404030701", ruta)
        End If
    End Sub

End Class
