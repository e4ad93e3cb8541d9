' Shows the internal-planning report of exposure-to-risk results by category for one company,
' audit type, audit job and fiscal period. The internal menu and breadcrumb are built once, on the
' first load. The report parameters are reassigned from the request on every load, so they follow
' the current request on postbacks too.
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
Public Class ReporteResultadosExpoARiesgosCategoria
    Inherits ZalsaNex.BasePage


#Region "Variables Miembro"
    Private idEmpresa As Integer
    Private idTrabajoAuditoria As Integer
    Private idTipoAuditoria As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Not IsPostBack Then

            Dim vEncabezado As EncabezadoAudap = Master
            ' The link handed to the menu carries only company, module 1, fiscal period and user;
            ' audit job and audit type are not included.
            Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            vEncabezado.CargarMenuPlaneacionAnualInternas("040202", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            vEncabezado.RutaPagina("0402020202", urlSiguente)

        End If

        Dim vReporte As Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosCategoria = rvRespuestaFactor.Report
        ' Request keys are matched without regard to case, so idTrabajoAuditoria and
        ' IdTrabajoAuditoria read the same value.
        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            vReporte.IdTipoAuditoria = CInt(Request("IdTipoAuditoria"))
            vReporte.IdTrabajoAuditoria = CInt(Request("idTrabajoAuditoria"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            idEmpresa = CInt(Request("IdEmpresa"))
            idTrabajoAuditoria = CInt(Request("idTrabajoAuditoria"))
            idTipoAuditoria = CInt(Request("IdTipoAuditoria"))
        End If
    End Sub

End Class
