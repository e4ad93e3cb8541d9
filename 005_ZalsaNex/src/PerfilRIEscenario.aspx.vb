Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports Com.Alvozo.Reportes

Public Class PerfilRIEscenario
    Inherits BasePage
    Dim idEscenario As Integer
    Dim actualizarEstado As Boolean

    ' Metodo que recibe el idEstudio para capturar los datos del perfil de
    ' riegos inherentes del estudio desde la base de datos y llenar el GridView.
    ' Cambio de agosto y se modifica para ejecutar componente de reportes
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                LlenarPerfilRiesgoInherente(CInt(lblIdEstudio.Text))
                obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))
                ActualizarEstadoPerfilRIEscenario(CInt(lblIdEstudio.Text))
            End If
            Dim EncabezadoAudap As EncabezadoAudap = Master
            Dim parameters As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text
            EncabezadoAudap.CargarMenu("0404", 6, parameters, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            EncabezadoAudap.RutaPagina("0404030703", parameters)
            Permisos()
        End If
    End Sub
    Private Sub Permisos()
        Dim fichaUsuario As Sesion
        Dim AccesoDatosImpl As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dtPermisos As DataSet

        fichaUsuario = Session(WebCambios.DATOS_SESION)
        dtPermisos = AccesoDatosImpl.PerfilUsuario(fichaUsuario.IdUsuario, CInt(lblIdEmpresa.Text), 0)
        btnReporte.Visible = IIf(dtPermisos.Tables(0).Rows.Count > 0 AndAlso dtPermisos.Tables(0).Rows(0).Item("idPerfil") = 16, True, False)

    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsDatosEstudio As DsEstudio
        dsDatosEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio(0).nombreEmpresa

        If dsDatosEstudio.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If

    End Sub

    ' Metodo que recibe el id del estudio para capturar los datos del perfil de
    ' riegos inherentes del estudio desde la base de datos y llenar el GridView.
    ' Cambio implementado para enviar datos de Identificador de Estudio 
    Private Sub LlenarPerfilRiesgoInherente(ByVal idEstudio As Integer)
        Dim dsEscenario As DsEstudioAmenazaEscenario
        Dim Servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        ''''''''''REPORTE''''''''''''''
        ' Establecemos los paramatros del reporte necesarios para su vizualizacion.
        Dim crGraficaPerfilRiesgoInherente As ReporteGraficaPerfileriesgoInherentePorEscenario
        dsEscenario = Servicio.ConsultarRiesgoInherentePorEscenario(idEstudio)
        gvPerfilRIEscenario.DataSource = dsEscenario
        gvPerfilRIEscenario.DataBind()
        gvPerfilRIEscenario.Visible = True
        crGraficaPerfilRiesgoInherente = rvReporteGraficaPerfileriesgoInherentePorEscenario.Report
        crGraficaPerfilRiesgoInherente.IdEstudio = idEstudio
    End Sub

    Protected Sub ActualizarEstadoPerfilRIEscenario(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim fichaUsuario As Sesion
        fichaUsuario = Session(WebCambios.DATOS_SESION)

        If fichaUsuario.IdPerfil <> 6 And actualizarEstado = True Then
            servicio.ActualizarEstadoPerfilRIPorEscenario(idEstudio)
        End If

    End Sub


    Protected Sub gvPerfilRIEscenario_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvPerfilRIEscenario.RowCommand

        If e.CommandName = "VER" Then
            Response.Redirect("PerfilRIEscenarioNivelDos.aspx?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&IdEscenario=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

    Protected Sub gvPerfilRIEscenario_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvPerfilRIEscenario.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            ''1. Se castea el control
            Dim lblColor As Label = e.Row.FindControl("lblColor")
            ''2. Color detectado
            Dim color As String = lblColor.Text
            Select Case color

                Case "rojo"
                    ''3. Asignar lo que se requiere de impacto / probabilidad
                    e.Row.Cells(4).BackColor = Drawing.Color.Red
                    e.Row.Cells(4).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    ''3. Asignar lo que se requiere de impacto / probabilidad
                    e.Row.Cells(4).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(4).ForeColor = Drawing.Color.Black
                Case "naranja"
                    ''3. Asignar lo que se requiere de impacto / probabilidad
                    e.Row.Cells(4).BackColor = Drawing.Color.Orange
                    e.Row.Cells(4).ForeColor = Drawing.Color.Black
                Case "verde"
                    ''3. Asignar lo que se requiere de impacto / probabilidad
                    e.Row.Cells(4).BackColor = Drawing.Color.Green
                    e.Row.Cells(4).ForeColor = Drawing.Color.White
            End Select
        End If

    End Sub
    ' 22.08.2014 S04
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorEscenario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" + Request("idUsuario"))
    End Sub
End Class
