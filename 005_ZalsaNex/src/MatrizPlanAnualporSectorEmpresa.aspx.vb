Imports System.Web
Imports System.Web.Security

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.WebControls.Parameter
Imports System.Web.UI.HtmlControls.HtmlControl
Imports AccesoDatos
Imports LogicaNegocio
Imports LogicaNegocioImpl
Imports System.Drawing.Color
Imports Com.Alvozo.Reportes
Partial Public Class MatrizPlanAnualporSectorEmpresa
    Inherits BasePage

    ''' <summary>
    ''' Company id copied from the request. It is assigned again on every load because page instance
    ''' fields do not carry over between requests.
    ''' </summary>
    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The menu and breadcrumb are built only on the first request. On postbacks this block is
        ' skipped and they are not rebuilt here.
        If (Not IsPostBack) Then
            Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            ' liga is appended to the menu and breadcrumb links so they keep the company, fiscal
            ' period and user. This page passes moduloplaneacion=2 with the external planning
            ' menu.
            Dim liga As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            master.CargarMenuPlaneacionAnualExternas("040201", TipoMenu.Grid, liga, CInt(Request.Item("PeriodoFiscal")), Request.Item("IdEmpresa"))

            master.RutaPagina("0402010203", liga)
            If (Not IsNothing(Request.Item("IdEmpresa"))) Then
                idEmpresa = Request.Item("IdEmpresa")
            End If
        End If

        ' This part runs on every request, postbacks included, so the viewer's report always gets
        ' the current request values.
        Dim rptMatrizPlan As MatizPlanAnualporSectorEmpresa
        rptMatrizPlan = Me.rvMatrizPlanAnualporSectorEmpresa.Report
        ' Only IdEmpresa is tested. PeriodoFiscal and IdSector go through CInt, which throws on
        ' text that is not numeric.
        If (Not IsNothing(Request.Item("IdEmpresa"))) Then
            rptMatrizPlan.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
            rptMatrizPlan.IdSector = CInt(Request.Item("IdSector"))
            rptMatrizPlan.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            idEmpresa = Request.Item("IdEmpresa")
        End If
    End Sub

End Class
