Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes

''' <summary>
''' Code-behind for a consolidated recommendation-status report. It sets company, study, stage and
''' follow-up filters on the EstadoRecomendacionesConsolidadoPorEscenario report in rvHallazgos, and
''' it does no data-existence check.
''' </summary>
Public Class ReporteEstadoRecomendacionesConsolidadoporEscenario
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Dim Tipoestudio As DsEstudio

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim informeFiltros As EstadoRecomendacionesConsolidadoPorEscenario
        If Not IsPostBack Then
            'Cargamos el menú y breadcrumb
            Dim encabezado As EncabezadoAudap = Me.Master
            Dim link As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0404", 8, link, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina(Request("id"), link)

            'Si tiene idEmpresa
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            ' The stage and follow-up codes are stored in lblEtapa and lblTipoSeguimiento only on
            ' the first load. On postbacks they are read back from the labels, so the mapping
            ' holds only while those labels keep their Text between requests.
            If Request("id") = "0404080102" Then
                lblEtapa.Text = "040405"
                lblTipoSeguimiento.Text = "CI"
            ElseIf Request("id") = "0404080202" Then
                lblEtapa.Text = "040406"
                lblTipoSeguimiento.Text = "PC"
            ElseIf Request("id") = "0404080302" Then
                lblEtapa.Text = "040407"
                lblTipoSeguimiento.Text = "PS"
            End If

        End If
        ' The filters are reapplied on every load, postbacks included.
        informeFiltros = rvHallazgos.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            informeFiltros.IdEmpresa = Request("IdEmpresa")
            informeFiltros.IdEstudio = Request("idEstudio")
            informeFiltros.TipoSeguimiento = lblTipoSeguimiento.Text
            ' The responsibility type is fixed to RI here instead of coming from the id mapping.
            informeFiltros.TipoResponsabilidad = "RI"
            informeFiltros.IdEtapa = lblEtapa.Text
            idEmpresa = Request("IdEmpresa")
            informeFiltros.PageSettings.Landscape = True
        End If

    End Sub

End Class
