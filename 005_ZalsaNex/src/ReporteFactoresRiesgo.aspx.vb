' Shows the risk-factor report for one company in either of two planning modes, selected by the
' moduloplaneacion request value. On the first load the master page's menu and breadcrumb are
' built for the internal branch (value 1) or the external branch (any other value). On every load
' the report's parameters are then set from the request, and ExisteInfo asks the report whether it
' has data, hiding the viewer when it does not.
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

Public Class ReporteFactoresRiesgo
    Inherits ZalsaNex.BasePage



#Region "Variables Miembro"

    Private idEmpresa As Integer


#End Region

#Region "Operaciones de Página"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Not IsPostBack Then

            ' Any value other than 1 takes the external branch. The menu link carries the audit
            ' type in the internal branch and the sector in the external one, alongside company,
            ' fiscal period and user.
            If CDbl(Request("moduloplaneacion")) = 1 Then
                Dim vEncabezado As EncabezadoAudap = Master
                Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario")
                vEncabezado.CargarMenuPlaneacionAnualInternas("040202", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                vEncabezado.RutaPagina("0402020102", urlSiguente)
            Else
                Dim vEncabezado As EncabezadoAudap = Master
                Dim urlSiguente As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idSector") & "&idUsuario=" & Request("idUsuario")
                vEncabezado.CargarMenuPlaneacionAnualExternas("040201", 8, urlSiguente, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                vEncabezado.RutaPagina("0402010102", urlSiguente)
            End If


        End If


        ' This runs on every request, postbacks included, so the report's parameters always follow
        ' the current request. CInt throws if a value it reads is not numeric.
        Dim vReporte As Com.Alvozo.Reportes.ReporteFactoresRiesgoPorEmpresa = rvFactoresRiesgo.Report

        If Not IsNothing(Request("IdEmpresa")) Then

            vReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            vReporte.AnnoFiscal = CInt(Request("PeriodoFiscal"))

            ' The two branches are exclusive: one filter receives its id and the other is forced
            ' to 0. For example, moduloplaneacion=1 with idTipoAuditoria=3 sets IdTipoAuditoria=3
            ' and IdSector=0, then calls ExisteInfo(3, 0).
            If (CDbl(Request("moduloplaneacion")) = 1) Then
                vReporte.IdTipoAuditoria = CInt(Request("idTipoAuditoria"))
                vReporte.IdSector = 0

                ExisteInfo(CInt(Request("idTipoAuditoria")), 0)
            Else
                vReporte.IdTipoAuditoria = 0
                vReporte.IdSector = CInt(Request("idSector"))

                ExisteInfo(0, CInt(Request("idSector")))
            End If

            idEmpresa = CInt(Request("IdEmpresa"))

        End If
    End Sub

    Protected Sub ExisteInfo(IdTipoAuditoria As Integer, IdSector As Integer)

        Dim vReporte As Com.Alvozo.Reportes.ReporteFactoresRiesgoPorEmpresa = rvFactoresRiesgo.Report
        Dim hayInfo As Boolean = vReporte.ExisteInfo(IdTipoAuditoria, IdSector)

        ' This only ever hides the viewer and shows the no-data label; nothing here turns them
        ' back on.
        If Not hayInfo Then
            lblNoInfo.Visible = True
            rvFactoresRiesgo.Visible = False
        End If
    End Sub

#End Region
End Class
