Imports System.Web.UI.Page
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Windows

Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.ReportViewer.WebForms
Imports Com.Alvozo.Reportes

Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Code-behind that sets up the consolidated-by-site recommendation status report shown in
''' rvHallazgos, using values taken from the query string.
''' </summary>
Public Class ReporteEstadoRecomendacionesConsolidadoporSitio
    Inherits BasePage

    Dim idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
    Private Tipoestudio As DsEstudio


    ''' <summary>
    ''' The menu, the breadcrumb and the stage lookup run only on the first request. The report
    ''' parameters further down are set on every load, postbacks included, and they read the stage
    ''' and follow-up type back from the labels instead of working them out again.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap
            encabezado = Master
            ' Missing query values join as empty text, so a request without idUsuario still
            ' produces a route ending in "&idUsuario=".
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina(Request("id"), ruta)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
            ' Maps the menu id to a stage code and a follow-up type: "0404080202" gives stage
            ' "040406" and type "PC". Any other id leaves both labels as they were.
            If (Request("id") = "0404080102") Then
                lblEtapa.Text = "040405"
                lblTipoSeguimiento.Text = "CI"
            ElseIf (Request("id") = "0404080202") Then
                lblEtapa.Text = "040406"
                lblTipoSeguimiento.Text = "PC"
            ElseIf (Request("id") = "0404080302") Then
                lblEtapa.Text = "040407"
                lblTipoSeguimiento.Text = "PS"
            End If
        End If
        Dim ReporteEstadoRecomConsolidado As EstadoRecomendacionesConsolidadoPorSitioPrueba = rvHallazgos.Report

        If Not IsNothing(Request("IdEmpresa")) Then


            ' CInt throws if IdEmpresa or idEstudio is present but not numeric.
            ReporteEstadoRecomConsolidado.IdEmpresa = CInt(Request("IdEmpresa"))
            ReporteEstadoRecomConsolidado.IdEstudio = CInt(Request("idEstudio"))
            ReporteEstadoRecomConsolidado.TipoSeguimiento = lblTipoSeguimiento.Text
            ' The responsibility type is always "RI" on this page, while the stage and the
            ' follow-up type depend on the menu id.
            ReporteEstadoRecomConsolidado.TipoResponsabilidad = "RI"
            ReporteEstadoRecomConsolidado.IdEtapa = lblEtapa.Text
            idEmpresa = CInt(Request("IdEmpresa"))
            ReporteEstadoRecomConsolidado.PageSettings.Landscape = True
        End If
    End Sub
End Class
