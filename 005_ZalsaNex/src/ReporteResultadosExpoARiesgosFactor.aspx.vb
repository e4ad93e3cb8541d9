' Shows the internal-planning exposure-to-risk results report by factor for one company, audit
' job, audit type and fiscal period. Unlike most of the other internal pages here, it rebuilds the
' menu and breadcrumb on every request, postbacks included. It then passes the request values to
' the report and stores the ids in the page's fields.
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
Public Class ReporteResultadosExpoARiesgosFactor
    Inherits ZalsaNex.BasePage

#Region "Variables Miembro"
    Private idEmpresa As Integer
    Private idTrabajoAuditoria As Integer
    Private idTipoAuditoria As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim vEncabezado As EncabezadoAudap = Master
        ' The menu link keeps only company, module 1, fiscal period and user; audit job and audit
        ' type are not carried forward.
        Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        vEncabezado.CargarMenuPlaneacionAnualInternas("040202", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
        vEncabezado.RutaPagina("0402020202", urlSiguente)

        Dim vReporte As Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosFactor = rvRespuestaFactor.Report

        ' With no IdEmpresa in the request, nothing is assigned and the report keeps its current
        ' parameters. No existence check follows, so the viewer is never hidden here.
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
