Imports Com.Alvozo.Reportes
Imports System.Configuration.ConfigurationSettings

''' <summary>
''' Code-behind that copies the company and study ids from the request into its report and fills the
''' master page's menu and route.
''' </summary>
Public Class ReporteRelacionEscenariosAreasOrganizacionales
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Skipped on postbacks.
        If Not IsPostBack Then

            Dim reporte As Com.Alvozo.Reportes.ReporteRelacionEscenariosAreasOrganizacionales = Me.rvReporteRelacionEscenariosAreasOrganizacionales.Report
            ' IdEstudio is not checked separately, and a non-numeric value makes CType throw
            ' InvalidCastException.
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CType(Request("IdEmpresa"), Integer)
                reporte.IdEstudio = CType(Request("IdEstudio"), Integer)
            End If

            Dim pagina As EncabezadoAudap = Me.Master
            Dim paginaParametros As String
            paginaParametros = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")

            ' The lowercase "idEstudio" key gives the same value as "IdEstudio", because request
            ' lookups ignore case.
            pagina.CargarMenu("0404", 6, paginaParametros, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' Of the pages shown, only this one passes the route code "04040401".
            pagina.RutaPagina("04040401", paginaParametros)
        End If
    End Sub

End Class
