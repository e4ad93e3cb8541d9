Imports System.Web.UI
Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports Telerik.Reporting
Imports System.Web

Public Class ReporteConsolidadoPEporCategoria
    Inherits BasePage

    ''' <summary>
    ''' Filled from IdEmpresa on each load where that value is present; page instances do not keep
    ''' it between requests.
    ''' </summary>
    Private idEmpresa As Integer

    ''' <summary>
    ''' The menu is built only on the first request, but company and study are pushed to the report
    ''' on every load, postbacks included.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim headerMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strQueryString As String = String.Concat("?idEmpresa=", Request.Item("IdEmpresa"), "&idEstudio=", Request.Item("idEstudio"), "&idUsuario=", Request.Item("idUsuario"))
            ' CInt on idEstudio and IdEmpresa throws if either request value is missing, whatever
            ' the guard below decides.
            headerMaster.CargarMenu("0404", 8, strQueryString, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            headerMaster.RutaPagina("0404050403", strQueryString)
            ' Request lookups ignore case, so IdEmpresa and idEmpresa read the same value.
            If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If
        End If

        Dim report As Com.Alvozo.Reportes.ReporteConsolidadoPEporCategoria = CType(Me.rvHallazgos.Report, Com.Alvozo.Reportes.ReporteConsolidadoPEporCategoria) 'Instancio el reporte
        ' When IdEmpresa is absent the report keeps its default parameters. When it is present,
        ' idEstudio must also be numeric or CInt throws.
        If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
            report.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            report.IdEstudio = CInt(Request.Item("idEstudio"))
            ' Reassigns the field on every load, so it reflects the current request even after a
            ' postback.
            idEmpresa = CInt(Request.Item("IdEmpresa"))
        End If
    End Sub

End Class
