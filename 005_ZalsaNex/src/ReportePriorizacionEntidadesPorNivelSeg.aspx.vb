' Shows the external-planning report that ranks entities by security level for one company, sector
' and fiscal period. On every load, postbacks included, it builds the external menu and breadcrumb
' and passes the request values to the report. It then asks the report, through MostrarReporte,
' whether it has anything to show, and swaps the viewer for a no-data label when it does not.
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
Public Class ReportePriorizacionEntidadesPorNivelSeg
    Inherits ZalsaNex.BasePage


#Region "Variables Miembro"
    Private idEmpresa As Integer


    Private idSector As Integer

#End Region


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim vEncabezado As EncabezadoAudap = Master
        ' The link handed to the menu carries only company, module 2, fiscal period and user; the
        ' sector is not included.
        Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        vEncabezado.CargarMenuPlaneacionAnualExternas("040201", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
        vEncabezado.RutaPagina("0402010202", urlSiguente)

        Dim vReporte As Com.Alvozo.Reportes.ReportePriorizacionEntidadesPorNivelSeg = rvPrioNivelSeguridadReq.Report

        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            vReporte.IdSector = CInt(Request("IdSector"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))

        End If

        'validar que exista reporte automatico de Entidades por nivel de seguridad
        ExisteInfo(CInt(Request("IdEmpresa")), CInt(Request("IdSector")), CInt(Request("PeriodoFiscal")))

    End Sub


    ''' <summary>
    ''' Page_Load calls this outside its IdEmpresa check, so it runs on every load with whatever the
    ''' request holds. A false answer from MostrarReporte hides the viewer, and nothing here shows
    ''' it again.
    ''' </summary>
    Protected Sub ExisteInfo(IdEmpresa As Integer, IdSector As Integer, annoFiscal As Integer)

        Dim vReporte As Com.Alvozo.Reportes.ReportePriorizacionEntidadesPorNivelSeg = rvPrioNivelSeguridadReq.Report
        Dim hayInfo As Boolean = vReporte.MostrarReporte(IdEmpresa, IdSector, annoFiscal)
        If Not hayInfo Then
            lblNoInfo.Visible = True
            rvPrioNivelSeguridadReq.Visible = False
        End If
    End Sub

End Class
