' Shows the external-planning by-category exposure report for one risk category, filtered by
' company, sector and fiscal period. On the first load it builds the external menu and a
' breadcrumb whose code differs from the other external pages here. Every load then copies
' company, sector, category and fiscal period into the report and keeps company and sector in the
' page's fields.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports LogicaNegocio.Implementacion
Imports Core.EncriptamientoURL
Imports Core
Imports Comunes
Imports Com.Alvozo.Reportes
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports System.Drawing.Printing
Public Class ReporteResultadosExpoARiesgosCategoriaPerfildosExternas
    Inherits ZalsaNex.BasePage


#Region "Variables Miembro"
    Private idEmpresa As Integer
    Private idSector As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            Dim vEncabezado As EncabezadoAudap = Master
            Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            vEncabezado.CargarMenuPlaneacionAnualExternas("040201", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            vEncabezado.RutaPagina("0402010203", urlSiguente)

        End If


        Dim vReporte As Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosCategoriaPerfildosExternas = rvRespuestaFactor.Report

        ' Without IdEmpresa, the report parameters are left as they were. With it, IdSector,
        ' idCategoriaRiesgo and PeriodoFiscal must each parse as integers or CInt throws.
        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            vReporte.IdSector = CInt(Request("IdSector"))
            vReporte.IdCategoriaRiesgo = CInt(Request("idCategoriaRiesgo"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            idEmpresa = CInt(Request("IdEmpresa"))
            idSector = CInt(Request("idSector"))


        End If
    End Sub

End Class
