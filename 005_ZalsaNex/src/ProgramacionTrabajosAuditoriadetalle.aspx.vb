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
Partial Public Class ProgramacionTrabajosAuditoriadetalle
    Inherits BasePage

    ''' <summary>
    ''' Company id from the request, set only when IdEmpresa is present.
    ''' </summary>
    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The master page menu is loaded on every request, postbacks included, because this page
        ' has no IsPostBack check.
        Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
        Dim liga As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")

        master.CargarMenuPlaneacionAnualInternas("040202", TipoMenu.Grid, liga, CInt(Request.Item("PeriodoFiscal")), Request.Item("IdEmpresa"))

        ' This breadcrumb code is the same one the summary programming page uses.
        master.RutaPagina("0402020303", liga)

        ' The detail report takes the same company and fiscal year parameters as the summary
        ' report.
        Dim rptRespuestaFactor As programaTrabajosAuditoriasDetalle
        rptRespuestaFactor = Me.rvRespuestaFactor.Report
        If (Not IsNothing(Request.Item("IdEmpresa"))) Then
            ' The request strings are assigned without explicit conversion, so Visual Basic
            ' converts them implicitly to each property's type.
            rptRespuestaFactor.IdEmpresa = Request.Item("IdEmpresa")
            rptRespuestaFactor.AnnoFiscal = Request.Item("PeriodoFiscal")
            idEmpresa = Request.Item("IdEmpresa")
            rptRespuestaFactor.AnnoFiscal = Request.Item("PeriodoFiscal")
            ' The cast to Telerik.Reporting.Report exposes PageSettings, which switches the page
            ' to landscape.
            CType(rptRespuestaFactor, Telerik.Reporting.Report).PageSettings.Landscape = True
        End If
    End Sub

End Class
