Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.UI.Page
Imports Com.Alvozo.LogicaNegocio
''' <summary>
''' Code-behind for the consolidated control-objectives report page. The first request loads the
''' menu and the breadcrumb 0404050404; every request carrying IdEmpresa passes only company and
''' study to the report held by the viewer control named rvHallazgos.
''' </summary>
Public Class ReporteConsolidadoPEObjetivosControl
    Inherits BasePage

    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim continuar As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario")
            masterPage.CargarMenu("0404", 8, continuar, Request.Item("idEstudio"), Request.Item("IdEmpresa"))
            masterPage.RutaPagina("0404050404", continuar)

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = Request.Item("IdEmpresa")
            End If

        End If

        ' The viewer control is named rvHallazgos, yet its report is cast to
        ' ReporteConsolidadoPEObjetivosControl.
        Dim report As Com.Alvozo.Reportes.ReporteConsolidadoPEObjetivosControl = CType(Me.rvHallazgos.Report, Com.Alvozo.Reportes.ReporteConsolidadoPEObjetivosControl)

        ' Unlike the sibling pages, no stage or page orientation is set; the report receives only
        ' company and study, on every request with IdEmpresa.
        If Not IsNothing(Request.Item("IdEmpresa")) Then

            report.IdEmpresa = Request.Item("IdEmpresa")
            report.IdEstudio = Request.Item("idEstudio")

            idEmpresa = Request.Item("IdEmpresa")
        End If
    End Sub

End Class
