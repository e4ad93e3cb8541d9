' External-planning counterpart of the plan-tracking quantities page: on every request it rebuilds
' the external planning menu and breadcrumb, then passes the company, fiscal period and audited
' company ids from the query string to the hosted report.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Reportes
Imports System.Web
Imports System.Web.UI.WebControls

Partial Class ReporteCantidadesSeguimientoPlanExternas
    Inherits BasePage

    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim encabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)
        Dim rutaOriginal As String
        rutaOriginal = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
        encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, rutaOriginal, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))

        encabezado.RutaPagina("0402010403", rutaOriginal)

        Dim rviewer As Com.Alvozo.Reportes.ReporteCantidadesSeguimientoPlanExternas = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.ReporteCantidadesSeguimientoPlanExternas)
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            rviewer.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
            ' Unlike the company and period, the audited company id comes from its own
            ' IdEmpresaAuditada key, yet it is read only when IdEmpresa is present.
            rviewer.IdEmpresaAuditada = CInt(Request.Item("IdEmpresaAuditada"))
            idEmpresa = CInt(Request.Item("IdEmpresa"))
        End If

    End Sub

End Class
