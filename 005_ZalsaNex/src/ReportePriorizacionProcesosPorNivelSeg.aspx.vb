' Shows the internal-planning report that ranks processes by security level. The internal menu and
' breadcrumb are built only on the first load. On every load, postbacks included, the report
' receives company, audit job, audit type and fiscal period from the request, and the same ids are
' kept in the page's fields. No existence check follows, so nothing here hides the viewer.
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
Public Class ReportePriorizacionProcesosPorNivelSeg
    Inherits ZalsaNex.BasePage


#Region "Variables Miembro"
    Private idEmpresa As Integer
    Private idTrabajoAuditoria As Integer
    Private idTipoAuditoria As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim vEncabezado As EncabezadoAudap = Master
            Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            vEncabezado.CargarMenuPlaneacionAnualInternas("040202", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            vEncabezado.RutaPagina("0402020202", urlSiguente)

        End If

        Dim vReporte As Com.Alvozo.Reportes.ReportePriorizacionProcesosPorNivelSeg = rvPrioNivelSeguridadReq.Report
        ' When IdEmpresa is missing, no assignment is made and the report keeps the parameter
        ' values it already had. When it is present, every other key read here must hold an
        ' integer or CInt throws.
        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            vReporte.IdTrabajoAuditoria = CInt(Request("IdTrabajoAuditoria"))
            vReporte.IdTipoAuditoria = CInt(Request("IdTipoAuditoria"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            idEmpresa = CInt(Request("IdEmpresa"))
            idTrabajoAuditoria = CInt(Request("IdTrabajoAuditoria"))
            idTipoAuditoria = CInt(Request("IdTipoAuditoria"))
        End If

    End Sub

End Class
