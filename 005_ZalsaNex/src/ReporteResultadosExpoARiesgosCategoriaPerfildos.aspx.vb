' Shows the internal-planning by-category exposure report narrowed to a single risk category. The
' category comes from idCategoriaRiesgo, together with company, audit type and fiscal period. The
' internal menu and breadcrumb are built on the first load only. The report parameters and the
' page's id fields are set on every load that carries IdEmpresa.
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
Public Class ReporteResultadosExpoARiesgosCategoriaPerfildos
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

        ' This is assigned after the header block on every request, so the report's filters always
        ' follow the current request values.
        Dim vReporte As Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosCategoriaPerfildos = rvRespuestaFactor.Report
        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            vReporte.IdTipoAuditoria = CInt(Request("IdTipoAuditoria"))
            ' The report takes the risk category but no audit job; idTrabajoAuditoria is read into
            ' the page's field only.
            vReporte.IdCategoriaRiesgo = CInt(Request("idCategoriaRiesgo"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            idEmpresa = CInt(Request("IdEmpresa"))
            idTrabajoAuditoria = CInt(Request("idTrabajoAuditoria"))
            idTipoAuditoria = CInt(Request("IdTipoAuditoria"))

        End If

    End Sub

End Class
