Imports System.Web.UI.Page
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI

Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.ReportViewer.WebForms
Imports Com.Alvozo.Reportes

Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Code-behind for the reasons statistics report by cut-off date in rvHallazgos. The report is
''' given a company, a study, a stage and a cut-off id.
''' </summary>
Public Class ReporteMotivosporFechaCorte
    Inherits BasePage

    Dim idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
    Private Tipoestudio As DsEstudio


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap
            encabezado = Master
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ' If() puts in "0404080102" for the breadcrumb only when id is absent. The stage
            ' lookup below still tests the raw id, so without an id the labels keep their earlier
            ' text.
            encabezado.RutaPagina(If(Request("id"), "0404080102"), ruta)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
            ' "0404080102" gives stage "040405" and follow-up "CI". The follow-up label is filled,
            ' but this report is given only the stage.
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
        Dim ReporteMotivosEstadisticaFC As ReporteMotivosEstadisticaFechaCorte = rvHallazgos.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            ' Gets the database service and loads the study's data into Tipoestudio before the
            ' parameters are assigned. This happens on every load where IdEmpresa is present,
            ' postbacks included.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            ReporteMotivosEstadisticaFC.IdEmpresa = CInt(Request("IdEmpresa"))
            ReporteMotivosEstadisticaFC.IdEstudio = CInt(Request("idEstudio"))
            ReporteMotivosEstadisticaFC.IdEtapa = lblEtapa.Text
            ' The cut-off id is passed on as the raw query string, and is Nothing when absent.
            ReporteMotivosEstadisticaFC.IdFechaCorte = Request("idFechaCorte")

            idEmpresa = CInt(Request("IdEmpresa"))
            ReporteMotivosEstadisticaFC.PageSettings.Landscape = True
        End If

    End Sub

End Class
