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
''' Code-behind for the report of people responsible per recommendation, prepared for e-mail
''' sending. It falls back to a no-data label when nothing matches.
''' </summary>
Public Class ResponsablerporRecomendacionparaEnvioCorreo
    Inherits BasePage

    Dim idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
    Private Tipoestudio As DsEstudio
    ''' <summary>
    ''' Per-request values worked out from the "Etapa" query parameter. They stay "" when that
    ''' parameter matches no known stage.
    ''' </summary>
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""
    Dim NivelInforme As String = ""


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap
            encabezado = Master
            ' Unlike the other report pages, this route leaves out idEstudio. The menu loads with
            ' code "00" and level 0, and the breadcrumb is fixed to "0404".
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("00", 0, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina("0404", ruta)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If


        ' This mapping runs on every load, postbacks included, because it reads the query string
        ' each time. "040405" gives follow-up and report level "CI"/"CI", "040406" gives
        ' "PC"/"AC", and "040407" gives "PS"/"AC". The responsibility type is copied straight from
        ' the query.
        If (Request("Etapa") = "040405") Then
            Etapa = "040405"
            TipoResponsabilidad = Request("TipoResponsabilidad")
            TipoSeguimiento = "CI"
            NivelInforme = "CI"
        ElseIf (Request("Etapa") = "040406") Then
            Etapa = "040406"
            TipoResponsabilidad = Request("TipoResponsabilidad")
            TipoSeguimiento = "PC"
            NivelInforme = "AC"
        ElseIf (Request("Etapa") = "040407") Then
            Etapa = "040407"
            TipoResponsabilidad = Request("TipoResponsabilidad")
            TipoSeguimiento = "PS"
            NivelInforme = "AC"
        End If

        Dim rptResponsablesdeImplantar As Com.Alvozo.Reportes.ResponsablerporRecomendacionparaEnvioCorreo = rvResponsablesdeImplantar.Report

        If Not IsNothing(Request("IdEmpresa")) Then

            rptResponsablesdeImplantar.IdEmpresa = CInt(Request("IdEmpresa"))
            rptResponsablesdeImplantar.IdEstudio = CInt(Request("idEstudio"))
            rptResponsablesdeImplantar.TipoResponsabilidad = TipoResponsabilidad
            rptResponsablesdeImplantar.TipoSeguimiento = TipoSeguimiento
            rptResponsablesdeImplantar.IdEtapa = Etapa
            ' The send date is today plus 30 days, so a request made on day 5 of a 31-day month
            ' gets day 4 of the next month.
            rptResponsablesdeImplantar.FechaEnvio = System.DateTime.Today.AddDays(30)
            rptResponsablesdeImplantar.NivelInforme = NivelInforme
            idEmpresa = CInt(Request("IdEmpresa"))
            rptResponsablesdeImplantar.PageSettings.Landscape = True
        End If

        ' The data check repeats the report's values and works out the date again from
        ' DateTime.Today. Request("idempresa") is converted implicitly to Integer, and the request
        ' collections ignore case, so it matches IdEmpresa.
        ExisteInfo(TipoSeguimiento, TipoResponsabilidad,
                                      Convert.ToDateTime(DateTime.Today.AddDays(30)), Etapa, NivelInforme, Request("idempresa"))

    End Sub

    ''' <summary>
    ''' The shared ExisteInfo on the report class decides whether any record matches all six values.
    ''' When it returns False, the viewer is hidden and lblNoInfo is shown, and this page does not
    ''' undo that later in the same request.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaEnvio As DateTime, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idEmpresa As Integer)
        Dim existeInformacion As Boolean
        Dim rptReporteResponsable As Com.Alvozo.Reportes.ResponsablerporRecomendacionparaEnvioCorreo = rvResponsablesdeImplantar.Report

        existeInformacion = Com.Alvozo.Reportes.ResponsablerporRecomendacionparaEnvioCorreo.ExisteInfo(TipoSeguimiento, TipoResponsabilidad, FechaEnvio, idEtapa, NivelInforme, idEmpresa)


        If existeInformacion = False Then
            lblNoInfo.Visible = True
            rvResponsablesdeImplantar.Visible = False
        End If
    End Sub
End Class
