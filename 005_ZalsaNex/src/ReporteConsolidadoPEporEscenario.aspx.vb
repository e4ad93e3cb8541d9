Imports System.Web.UI
Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports Telerik.Reporting
Imports System.Web

Public Class ReporteConsolidadoPEporEscenario
    Inherits BasePage

#Region "INICIO"
    ''' <summary>
    ''' Holds the company ID for the current request; it is set in both blocks of Page_Load whenever
    ''' IdEmpresa is present.
    ''' </summary>
    Private idEmpresa As Integer

    ''' <summary>
    ''' The master menu and page code are set only on the first request. The report is reconfigured
    ''' on every load so its parameters hold across postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim headerMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strQueryString As String = String.Concat("?idEmpresa=", Request.Item("IdEmpresa"), "&idEstudio=", Request.Item("idEstudio"), "&idUsuario=", Request.Item("idUsuario"))
            ' CInt on the study and company throws when either value is missing, before the
            ' IdEmpresa guard is reached.
            headerMaster.CargarMenu("0404", 8, strQueryString, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            headerMaster.RutaPagina("0404050401", strQueryString)
            If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If

        End If 'not postback

        ' The viewer is named rvHallazgos here too, and its report is cast to the scenario
        ' consolidated type.
        Dim report As Com.Alvozo.Reportes.ReporteConsolidadoPEporEscenario = CType(Me.rvHallazgos.Report, Com.Alvozo.Reportes.ReporteConsolidadoPEporEscenario) 'Instancio el reporte
        ' Only IdEmpresa is tested. The study is read with a lowercase key, which works because
        ' request lookups ignore case.
        If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
            report.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            report.IdEstudio = CInt(Request.Item("idEstudio"))
            idEmpresa = CInt(Request.Item("IdEmpresa"))
        End If

    End Sub
#End Region
#Region "FUNCIONES"

#End Region
End Class
