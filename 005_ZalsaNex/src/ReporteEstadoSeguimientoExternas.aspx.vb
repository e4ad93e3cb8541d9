' Shows the follow-up status report for external planning: the menu and breadcrumb are built only
' on the first request, while the company and fiscal period are handed to the report on every
' request.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Reportes
Imports System.Web
Imports System.Web.UI.WebControls

Partial Class ReporteEstadoSeguimientoExternas
    Inherits BasePage

    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim encab As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim rutaOriginal As String
            rutaOriginal = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            encab.CargarMenuPlaneacionAnualExternas("040201", 8, rutaOriginal, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
            encab.RutaPagina("0402010402", rutaOriginal)
        End If

        ' Parameters go on the report outside the IsPostBack check, so each request, including
        ' postbacks, renders with the company and period from the query string.
        Dim rviewer As Com.Alvozo.Reportes.ReporteEstadoSeguimientoExternas = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.ReporteEstadoSeguimientoExternas)

        If Not IsNothing(Request.Item("IdEmpresa")) Then
            rviewer.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            idEmpresa = CInt(Request.Item("IdEmpresa"))
            rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
        End If

    End Sub
End Class
