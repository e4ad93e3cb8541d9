Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Public Class MatrizPlanAnualporSectorCategoria
    Inherits BasePage

    Private idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim Encabezado As EncabezadoAudap = Master
            ' Query string for the header's menu and breadcrumb links, with moduloplaneacion fixed
            ' at 2.
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            Encabezado.RutaPagina("0402010203", parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' The report filters are set on every request, postbacks included.
        Dim Reporte As MatizPlanAnualporSectorCategoria = CType(Me.rvMatrizPlanAnualporSectorCategoria.Report, MatizPlanAnualporSectorCategoria)

        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.AnnoFiscal = Request("PeriodoFiscal")
            ' IdSector is not part of the header links built above, so it must arrive in this
            ' page's own URL or form.
            Reporte.IdSector = Request("IdSector")
            Reporte.IdEmpresa = Request("IdEmpresa")
            idEmpresa = Request("IdEmpresa")
        End If
    End Sub
End Class
