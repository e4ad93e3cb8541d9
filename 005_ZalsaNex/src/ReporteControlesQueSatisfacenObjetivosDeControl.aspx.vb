Imports Com.Alvozo.Reportes
Imports System.Configuration.ConfigurationSettings

''' <summary>
''' Code-behind that fills the master page's menu and route before it passes the request's ids to
''' the report viewer.
''' </summary>
Public Class ReporteControlesQueSatisfacenObjetivosDeControl
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' First load only.
        If Not IsPostBack Then

            Dim pagina As EncabezadoAudap = Me.Master
            Dim paginaParametros As String
            paginaParametros = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            ' Unlike most sibling pages, the menu is built before the report ids are set, so a
            ' failing conversion here leaves the report unconfigured; it also passes 8 where most
            ' pages pass 6.
            pagina.CargarMenu("0404", 8, paginaParametros, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            pagina.RutaPagina("0404050404", paginaParametros)

            Dim reporte As Com.Alvozo.Reportes.ReporteControlesQueSatisfacenObjetivosDeControl = Me.rvReporteControlesQueSatisfacenObjetivosDeControl.Report
            ' The lowercase and capitalized keys used in this method reach the same value, because
            ' request lookups ignore case.
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CType(Request("IdEmpresa"), Integer)
                reporte.IdEstudio = CType(Request("IdEstudio"), Integer)
            End If
        End If
    End Sub

End Class
