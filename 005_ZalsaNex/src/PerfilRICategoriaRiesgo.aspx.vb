Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data

Partial Public Class PerfilRICategoriaRiesgo
    Inherits BasePage

    Dim idCategoriaRiesgo As Integer
    ''' <summary>
    ''' Set to True by obtenerNombreEmpresaAndEstudio when the study is not finished and read by
    ''' ActualizarEstadoPerfilRICategoria; being an instance field it starts as False on every
    ''' request.
    ''' </summary>
    Dim actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Everything below runs only on the first request; on postbacks the row and button
        ' handlers read the company and study ids back from lblIdEmpresa and lblIdEstudio instead
        ' of from the query string.
        If Not IsPostBack Then

            If (Not IsNothing(Request("IdEmpresa"))) Then
                'Se obtiene el idEmpresa
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            ' Without IdEstudio the grid is never bound and no state update happens, but the menu
            ' is still loaded.
            If (Not IsNothing(Request("IdEstudio"))) Then

                'Se obtiene el idEstudio

                lblIdEstudio.Text = Request("IdEstudio")

                'Se llena el perfil de riesgo inherente del estudio
                LlenarPerfilRiesgoInherente(lblIdEstudio.Text)

                'Se obtiene el nombre de la empresa y el estudio
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)

                ' Must run after obtenerNombreEmpresaAndEstudio, because that call is what sets
                ' actualizarEstado for this request.
                ActualizarEstadoPerfilRICategoria(lblIdEstudio.Text)

            End If

            'Cargar Menu
            Dim encabezado As EncabezadoAudap = Me.Master

            ' The same parameters are reused by the menu links, the drill-down redirect and the
            ' report redirect.
            Dim querystring = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text

            encabezado.CargarMenu("0404", 6, querystring, lblIdEstudio.Text, lblIdEmpresa.Text)
            encabezado.RutaPagina("0404030701", querystring)


            ' Runs after lblIdEmpresa is filled, since the profile lookup is made for that
            ' company.
            Permisos()

        End If

    End Sub

    ''' <summary>
    ''' Se obtienen los permisos 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Permisos()
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim daoUsuario As New DaoUsuario
        Dim datos As DataSet = daoUsuario.PerfilUsuario(datosSesion.IdUsuario, lblIdEmpresa.Text, Nothing)

        ' The report button is shown only when the first profile row for this user and company has
        ' idPerfil 16; an empty result keeps it hidden.
        Me.btnReporte.Visible = If(datos.Tables(0).Rows.Count > 0 AndAlso datos.Tables(0).Rows(0).Item("idPerfil") = 16, True, False)

    End Sub


    ''' <summary>
    ''' Obtiene el nombre de la empresa y del estudio
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio
        datos = servicio.CargarEstudio(idEstudio)

        ' Assumes CargarEstudio returns at least one row for the study; only the first row is
        ' read.
        lblNombreEstudio.Text = datos.TblEstudio(0).nombreEstudio

        lblNombreEmpresa.Text = datos.TblEstudio(0).nombreEmpresa

        ' A finished study leaves actualizarEstado False, so its profile state is not updated
        ' again.
        If datos.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If

    End Sub

    ''' <summary>
    ''' Muestra el perfil de riesgo inherente por categoria de riesgo
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub LlenarPerfilRiesgoInherente(ByVal idEstudio As Integer)


        Dim servicio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        Dim datos As DsRiesgoAmenazaEstudio
        Dim reporte As ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgo

        datos = servicio.ConsultarRiesgoInherentePorCategoriaRiesgo(idEstudio)
        gvPerfilRICategoria.DataSource = datos
        gvPerfilRICategoria.DataBind()
        gvPerfilRICategoria.Visible = True

        ' Gives the embedded chart report the same study id the grid was bound with, so both show
        ' the same data.
        reporte = CType(rvReporteGraficaPerfileriesgoInherentePorCategoriaRiesgo.Report, ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgo)
        reporte.IdEstudio = idEstudio

    End Sub

    ''' <summary>
    ''' Actualiza el estado del perfil de riesgo inherente por categoria
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub ActualizarEstadoPerfilRICategoria(ByVal idEstudio As Integer)

        Dim servicio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)

        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)

        ' Both conditions must hold, and And evaluates both; for example, profile 3 on an
        ' unfinished study triggers the update, while profile 6, or any profile on a finished
        ' study, does not.
        If datosSesion.IdPerfil <> 6 And actualizarEstado = True Then

            servicio.ActualizarEstadoPerfilRIPorCategoria(idEstudio)

        End If

    End Sub

    Protected Sub gvPerfilRICategoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvPerfilRICategoria.RowCommand

        If (e.CommandName = "VER") Then
            ' The clicked row's CommandArgument is passed on as IdCategoriaRiesgo to the
            ' second-level page, together with the current company, study and user ids.
            Response.Redirect("PerfilRICategoriaRiesgoNivelDos.aspx?idEmpresa=" + lblIdEmpresa.Text + "&IdEstudio=" + lblIdEstudio.Text + "&IdCategoriaRiesgo=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario"))

        End If

    End Sub

    Protected Sub gvPerfilRICategoria_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvPerfilRICategoria.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then

            Dim texto As String

            ' Each data row carries a lblColor label whose text picks the fill colour of the fifth
            ' cell (index 4).
            Dim lblColores As Label = CType((e.Row.FindControl("lblColor")), Label)

            texto = lblColores.Text

            ' Text other than the four listed names leaves the cell with its default colours.
            If texto = "rojo" Then
                e.Row.Cells(4).BackColor = Color.Red
            ElseIf texto = "amarillo" Then
                e.Row.Cells(4).BackColor = Color.Yellow
            ElseIf texto = "naranja" Then
                e.Row.Cells(4).BackColor = Color.Orange
            ElseIf texto = "verde" Then
                e.Row.Cells(4).BackColor = Color.Green
                ' Only green also switches the text to white.
                e.Row.Cells(4).ForeColor = Color.White
            End If
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The report page gets the company, study and user ids from the labels and the current
        ' request.
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorCategoriaRiesgo.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario"))
    End Sub
End Class
