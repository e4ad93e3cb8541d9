Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.ReportViewer.WebForms
Imports Telerik.ReportViewer
Imports Telerik.Reporting
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' On first load, this page copies the company and study ids from the query string into labels and
''' loads the study's names. It then binds the grid of inherent risk per generating agent and points
''' the chart report at the study. Last, it builds the master page's menu and breadcrumb from those
''' ids. The labels keep the ids across postbacks, so the grid command and the report button rebuild
''' their redirect query strings from them. obtenerNombreEmpresaAndEstudio must run before
''' LlenarPerfilRiesgoInherenteAgente, because it sets actualizarEstado, which the second method
''' reads.
''' </summary>
Public Class ReporteRIAgenteGenerador
    Inherits BasePage
    Private idPagina As Integer
    ''' <summary>
    ''' Becomes True only when the loaded study is not finished; otherwise it keeps its default of
    ''' False for this request.
    ''' </summary>
    Private actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(CInt(Me.lblIdEstudio.Text))
                LlenarPerfilRiesgoInherenteAgente(CInt(lblIdEstudio.Text))
            End If
            Dim maestra As EncabezadoAudap = Master
            Dim opciones As String
            opciones = String.Concat("?idEmpresa=", Me.lblIdEmpresa.Text, "&idUsuario=", Request("idUsuario"), "&idEstudio=", Me.lblIdEstudio.Text)
            maestra.CargarMenu("0404", 6, opciones, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            maestra.RutaPagina("0404030704", opciones)
        End If
    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio
        datos = servicio.CargarEstudio(idEstudio)
        ' Only the first row of TblEstudio is read, so an empty result table makes this line
        ' throw.
        Me.lblNombreEstudio.Text = datos.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = datos.TblEstudio(0).nombreEmpresa
        If datos.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub


    Private Sub LlenarPerfilRiesgoInherenteAgente(ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaDos
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim datos As DsEstudioAmenazaAgente
        datos = servicio.ConsultarRiesgoInherentePorAgenteGenerador(idEstudio)
        gvPerfilRIAgente.DataSource = datos
        gvPerfilRIAgente.DataBind()
        gvPerfilRIAgente.Visible = True
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim idPerfil As Integer = sesion.IdPerfil
        ' The status update runs only when the session profile is not 6 and the study is
        ' unfinished. The non-short-circuit And is harmless here, since both operands are plain
        ' values.
        If idPerfil <> 6 And actualizarEstado = True Then
            servicio.ActualizarEstadoPerfilRiesgoInherentePorAgente(idEstudio)
        End If

        ' The viewer's report is taken as the concrete report type so IdEstudio can be set, which
        ' scopes the chart to this study.
        Dim rptReporte As ReporteGraficaRiesgoInherentePorAgente = rvReporteGraficaRiesgoInherentePorAgente.Report
        rptReporte.IdEstudio = idEstudio
    End Sub

    Protected Sub gvPerfilRIAgente_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvPerfilRIAgente.RowCommand
        ' This local hides the field of the same name, so IdPagina is always sent as 0.
        Dim idPagina As Integer = 0
        If e.CommandName = "VER" Then
            ' The clicked row's CommandArgument goes on as IdAgente, alongside the company, study
            ' and user ids.
            Response.Redirect("ReporteRIAgenteGeneradorNivelDos.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&IdAgente=" & e.CommandArgument & "&IdEstudio=" & Me.lblIdEstudio.Text & "&IdPagina=" & idPagina & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The user id is read again from the current request, not from a label, so it must still
        ' be in the query string on postback.
        Response.Redirect("../Reportes/Etapa2/ReporteAmenazasAgenteGenerador.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&IdEstudio=" + Me.lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario"))
    End Sub

End Class
