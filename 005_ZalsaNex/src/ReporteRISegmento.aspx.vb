Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Reportes

''' <summary>
''' Web page showing a study's inherent risk per segment for one agent, as a grid plus a chart, with
''' links to a segment detail page and a printable report.
''' </summary>
Public Class ReporteRISegmento
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdAgente As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPerfilRISegmento As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNoSegmento As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvPerfilRISegmento As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents rvReporteGraficaRiesgoInherentePorSegmento As Global.Telerik.ReportViewer.WebForms.ReportViewer
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button

#Region "Atributos"
    ''' <summary>
    ''' Page fields are lost between requests, so Page_Load copies idAgente back from lblIdAgente on
    ''' every request, postbacks included.
    ''' </summary>
    Private idAgente As Integer
    Private idSegmento As Integer
    ''' <summary>
    ''' Only ObtenerIdEmpresa sets this, and only when the study is not finished. It is read by
    ''' LlenarPerfilRiesgoInherenteSegmento, so it only takes effect when that method runs after
    ''' ObtenerIdEmpresa in the same request.
    ''' </summary>
    Private actualizarEstado As Boolean
#End Region

#Region "Eventos"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                ' Besides returning the company id, this fills the company and study names and may
                ' set actualizarEstado, so it must run before LlenarPerfilRiesgoInherenteSegmento
                ' below.
                Me.lblIdEmpresa.Text = ObtenerIdEmpresa(CInt(lblIdEstudio.Text))
                Me.lblIdAgente.Text = Request("idAgente")
            End If
            If Not IsNothing(Request("IdAgente")) Then
                idAgente = CInt(Request("IdAgente"))
                ' The study and agent ids are taken from the labels just filled, not from the
                ' idAgente field.
                LlenarPerfilRiesgoInherenteSegmento(CInt(lblIdEstudio.Text), CInt(lblIdAgente.Text))
            End If
            Dim pagina As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same query string carries company, study and user ids into the menu and
            ' breadcrumb links.
            Dim consultaCadena As String = "?idEmpresa=" + Me.lblIdEmpresa.Text + "&idEstudio=" + Me.lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario")
            pagina.CargarMenu("0404", 6, consultaCadena, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            pagina.RutaPagina("0404030701", consultaCadena)
        End If
        ' Runs on postbacks too; the label text is kept by the page between requests while the
        ' field is not.
        If Me.lblIdAgente.Text <> "" Then
            idAgente = CInt(Me.lblIdAgente.Text)
        End If
    End Sub

    Private Function ObtenerIdEmpresa(ByVal idEstudio As Integer) As Integer
        Dim dsDatosEstudio As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsDatosEstudio = servicio.CargarEstudio(idEstudio)
        ' Only the first row of TblEstudio is used. The label serves both for display and as the
        ' return value, which is converted back to Integer on return.
        Me.lblIdEmpresa.Text = dsDatosEstudio.TblEstudio(0).idEmpresa
        Me.lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio(0).nombreEmpresa
        Me.lblNombreEstudio.Text = dsDatosEstudio.TblEstudio(0).nombreEstudio
        If Not dsDatosEstudio.TblEstudio(0).terminado Then
            Me.actualizarEstado = True
        End If
        Return Me.lblIdEmpresa.Text
    End Function

    Private Sub LlenarPerfilRiesgoInherenteSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer)
        Dim service As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioRiesgoSegmento As DsEstudioAmenazaSegmento = service.ConsultarRiesgoInherentePorSegmentos(idEstudio, idAgente)
        ' When the query returns no segments, for example Count = 0, the no-segment message is
        ' shown and both the grid and the chart are hidden.
        If dsEstudioRiesgoSegmento.TblEstudioAmenazaSegmento.Count > 0 Then
            Me.gvPerfilRISegmento.DataSource = dsEstudioRiesgoSegmento
            Me.gvPerfilRISegmento.DataBind()
            Me.gvPerfilRISegmento.Visible = True
            ' The chart report gets the same study and agent ids as the grid, so both show the
            ' same data.
            Dim reporteRiesgoSegment As ReporteGraficaRiesgoInherentePorSegmento = rvReporteGraficaRiesgoInherentePorSegmento.Report
            reporteRiesgoSegment.IdEstudio = idEstudio
            reporteRiesgoSegment.IdAgente = idAgente
            rvReporteGraficaRiesgoInherentePorSegmento.Visible = True
        Else
            Me.lblNoSegmento.Visible = True
            Me.gvPerfilRISegmento.Visible = False
            rvReporteGraficaRiesgoInherentePorSegmento.Visible = False
        End If
        Dim sesionActual As Sesion = Session(WebCambios.DATOS_SESION)
        ' The status update is made only when the session profile id is not 6 and the study was
        ' found unfinished. A profile-6 user viewing an open study therefore leaves its status
        ' unchanged.
        If sesionActual.IdPerfil <> 6 And actualizarEstado = True Then
            service.ActualizarEstadoPerfilRiesgoInherentePorSegmento(idEstudio)
        End If
    End Sub
    Protected Sub gvPerfilRISegmento_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvPerfilRISegmento.RowCommand
        ' Always 1, so the detail page opens on its first page.
        Dim numeroPagina As Integer = 1
        If e.CommandName = "VER" Then
            ' The grid's command argument supplies the segment id for the detail page.
            Response.Redirect("ReporteRIAgenteGeneradorNivelDos.aspx?idEmpresa=" + Me.lblIdEmpresa.Text + "&IdEstudio=" + Me.lblIdEstudio.Text + "&IdSegmento=" & e.CommandArgument & "&IdPagina=" & numeroPagina & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' With no grid rows, for example when no segments were found, the click does nothing.
        If gvPerfilRISegmento.Rows.Count > 0 Then
            Response.Redirect("../Reportes/Etapa2/ReporteAmenazaSegmento.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&IdEstudio=" + Me.lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario"))
        End If

    End Sub

#End Region
End Class
