' Shows the external-planning version of the by-category exposure results. It filters by company,
' sector, audited company and fiscal period instead of audit job and audit type. The external menu
' and breadcrumb are rebuilt on every load, postbacks included, and the report parameters are then
' set from the request.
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
Public Class ReporteResultadosExpoARiesgosCategoriaExternas
    Inherits ZalsaNex.BasePage


#Region "Variables Miembro"
    Private idEmpresa As Integer
    Private idTrabajoAuditoria As Integer
    Private idTipoAuditoria As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim vEncabezado As EncabezadoAudap = Master
        Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        vEncabezado.CargarMenuPlaneacionAnualExternas("040201", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
        vEncabezado.RutaPagina("0402010202", urlSiguente)

        Dim vReporte As Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosCategoriaExternas = rvRespuestaFactor.Report

        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            ' Key lookup ignores case, so "Idsector" reads the same value as idSector. Once
            ' IdEmpresa is present, IdEmpresaAuditada must also hold an integer or CInt throws.
            vReporte.IdSector = CInt(Request("Idsector"))
            vReporte.IdEmpresaAuditada = CInt(Request("IdEmpresaAuditada"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            idEmpresa = CInt(Request("IdEmpresa"))

        End If

    End Sub

End Class
