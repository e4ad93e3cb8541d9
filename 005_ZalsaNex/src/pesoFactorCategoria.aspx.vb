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
Partial Public Class pesoFactorCategoria
    Inherits BasePage


    ''' <summary>
    ''' Company id read from the request when IdEmpresa is supplied.
    ''' </summary>
    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The menu and breadcrumb are rebuilt on every request. This page pairs moduloplaneacion=2
        ' in the link query with the internal planning menu 040202.
        Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
        Dim liga As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")

        master.CargarMenuPlaneacionAnualInternas("040202", TipoMenu.Grid, liga, CInt(Request.Item("PeriodoFiscal")), Request.Item("IdEmpresa"))


        ' Breadcrumb code for this weight-by-category page.
        master.RutaPagina("0402020102", liga)

        Dim rptRespuestaFactor As pesosfactorCategoria
        rptRespuestaFactor = Me.rvRespuestaFactor.Report
        ' The company, audit type and fiscal year are passed to the report only when IdEmpresa is
        ' present. The strings are converted implicitly.
        If (Not IsNothing(Request.Item("IdEmpresa"))) Then
            rptRespuestaFactor.IdEmpresa = Request.Item("IdEmpresa")
            rptRespuestaFactor.IdTipoAuditoria = Request.Item("IdTipoAuditoria")
            rptRespuestaFactor.AnnoFiscal = Request.Item("PeriodoFiscal")
            idEmpresa = Request.Item("IdEmpresa")

        End If
    End Sub

End Class
