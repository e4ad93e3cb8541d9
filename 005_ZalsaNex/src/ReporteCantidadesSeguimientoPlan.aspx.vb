' Configures a plan-tracking quantities report for the internal planning menu: every request,
' postbacks included, rebuilds the header menu and breadcrumb with moduloplaneacion=1 and passes
' the company and fiscal period from the query string to the hosted report.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Reportes
Imports System.Web
Imports System.Web.UI.WebControls

Partial Class ReporteCantidadesSeguimientoPlan
    Inherits BasePage

    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim encabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)
        Dim rutaOriginal As String
        rutaOriginal = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
        encabezado.CargarMenuPlaneacionAnualInternas("040202", 8, rutaOriginal, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))

        encabezado.RutaPagina("0402020403", rutaOriginal)

        Dim rviewer As Com.Alvozo.Reportes.ReporteCantidadesSeguimientoPlan = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.ReporteCantidadesSeguimientoPlan)
        ' Report parameters are set only when IdEmpresa is in the request; otherwise this page
        ' leaves them unset.
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            rviewer.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
            idEmpresa = CInt(Request.Item("IdEmpresa"))
        End If

    End Sub

End Class
