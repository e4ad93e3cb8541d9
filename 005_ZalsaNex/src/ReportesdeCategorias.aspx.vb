Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Public Class audReporteCategoriasRiesgo
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' There is no IsPostBack guard here, so the menu and breadcrumb are rebuilt on every
        ' request. A moduloplaneacion of 1 selects the internal-planning menu under 040202. Other
        ' values fall to the external menu under 040201, and its links carry moduloplaneacion=2.
        If (Request("moduloplaneacion") = 1) Then
            Dim Encabezado As EncabezadoAudap = Master
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Encabezado.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            Encabezado.RutaPagina("0402020103", parametros)
        Else
            Dim Encabezado As EncabezadoAudap = Master
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            ' Both branches use the same breadcrumb code 0402020103; only the menu loader and the
            ' links differ.
            Encabezado.RutaPagina("0402020103", parametros)
        End If

        Dim Reporte As Com.Alvozo.Reportes.audReporteCategoriasRiesgo = CType(Me.rvCategoriasRiesgo.Report, Com.Alvozo.Reportes.audReporteCategoriasRiesgo)
        ' Filters are set only when IdEmpresa is present. Without it, the report keeps whatever
        ' values it starts with.
        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.IdEmpresa = Request("IdEmpresa")
            Reporte.AnnoFiscal = Request("PeriodoFiscal")
        End If
    End Sub
End Class
