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
Partial Public Class pesoFactorCategoriaExternas
    Inherits BasePage


    ''' <summary>
    ''' Company id of the current request. It is assigned only when IdEmpresa is present.
    ''' </summary>
    Dim idEmpresaActual As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' There is no IsPostBack check, so the external planning menu and breadcrumb are rebuilt
        ' on every request.
        Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
        Dim liga As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")


        master.CargarMenuPlaneacionAnualExternas("040201", TipoMenu.Grid, liga, CInt(Request.Item("PeriodoFiscal")), Request.Item("IdEmpresa"))


        ' Breadcrumb code for the external weight-by-category page.
        master.RutaPagina("0402010104", liga)

        Dim rptRespuestaFactor As pesosfactorCategoriaExternas
        rptRespuestaFactor = Me.rvRespuestaFactor.Report
        ' The report's company, sector and fiscal year come from the request strings through
        ' implicit conversion.
        If (Not IsNothing(Request.Item("IdEmpresa"))) Then
            rptRespuestaFactor.IdEmpresa = Request.Item("IdEmpresa")
            rptRespuestaFactor.IdSector = Request.Item("IdSector")
            idEmpresaActual = Request.Item("IdEmpresa")
            rptRespuestaFactor.AnnoFiscal = Request.Item("PeriodoFiscal")
        End If
        ' This call runs even when IdEmpresa is missing. The Integer parameters make Visual Basic
        ' convert the request strings at the call.
        Me.ExisteInfo(Request.Item("IdSector"), Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
    End Sub
    ''' <summary>
    ''' Asks the report class's shared ExisteInfo whether data exists for the sector, fiscal year
    ''' and company. CBool turns the returned value into a Boolean, and a zero numeric result reads
    ''' as False.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdSector As Integer, ByVal AnnoFiscal As Integer, ByVal IdEmpresa As Integer)
        Dim rpt As pesosfactorCategoriaExternas
        rpt = Me.rvRespuestaFactor.Report
        Dim Existe As Boolean
        Existe = CBool(pesosfactorCategoriaExternas.ExisteInfo(IdSector, AnnoFiscal, IdEmpresa))
        ' When nothing is found, the no-data label is shown and the viewer is hidden. Nothing in
        ' this page makes them visible again.
        If Not Existe Then
            lblNoInfo.Visible = True
            Me.rvRespuestaFactor.Visible = False
        End If
    End Sub
End Class
