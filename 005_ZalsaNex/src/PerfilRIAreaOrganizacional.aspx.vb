Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Public Class PerfilRIAreaOrganizacional
    Inherits BasePage
    Dim idArea As Int32
    ''' <summary>
    ''' Starts False on each request and is set True only by obtenerNombreEmpresaAndEstudio when the
    ''' study is not finished, so ActualizarEstadoPerfilRIArea reads it only after that method has
    ''' run.
    ''' </summary>
    Private actualizarEstado As Boolean
    ''' <summary>
    ''' El evento load de la página
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Data loading, menu setup and permission checks happen only on the first request;
        ' postbacks skip them and keep whatever the controls already hold.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                ' The order matters: obtenerNombreEmpresaAndEstudio sets actualizarEstado, so
                ' ActualizarEstadoPerfilRIArea must run after it or the state update is never
                ' triggered.
                LlenarPerfilRiesgoInherente(Me.lblIdEstudio.Text)
                obtenerNombreEmpresaAndEstudio(Me.lblIdEstudio.Text)
                'Por ultimo
                ActualizarEstadoPerfilRIArea(Me.lblIdEstudio.Text)
            End If
            Dim encabezado As EncabezadoAudap = Me.Master
            ' The same query string feeds both the menu and the page path; if IdEstudio or
            ' IdEmpresa was missing, the matching value is whatever the label already held.
            Dim url As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            encabezado.CargarMenu("0404", 6, url, Me.lblIdEstudio.Text, Me.lblIdEmpresa.Text)
            encabezado.RutaPagina("0404030702", url)
            Permisos()
        End If
    End Sub
    Private Sub Permisos()
        Dim dsPerfil As DataSet
        Dim daoPermisos As DaoUsuario
        Dim Sesion As Sesion = Session(WebCambios.DATOS_SESION)
        daoPermisos = New DaoUsuario
        ' CInt on the company label throws if the label text is empty or not numeric.
        dsPerfil = daoPermisos.PerfilUsuario(Sesion.IdUsuario, CInt(Me.lblIdEmpresa.Text), 0)

        ' AndAlso keeps row 0 from being read when the table is empty, so a user with no profile
        ' row gets a hidden button; only the first row's idPerfil is compared with 16.
        btnReporte.Visible = (dsPerfil.Tables(0).Rows.Count > 0 AndAlso dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 16)

    End Sub
    ''' <summary>
    ''' Obtiene el nombre de la empresa y del estudio
    ''' </summary>
    ''' <param name="idEstudio">identificador de la empresa</param>
    ''' <remarks></remarks>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Int32)
        Dim Ds As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Ds = servicio.CargarEstudio(idEstudio)
        ' Only the first study row is read; a study id with no row makes this index fail before
        ' any label is set.
        Me.lblNombreEstudio.Text = Ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = Ds.TblEstudio(0).nombreEmpresa
        ' A finished study leaves the flag False, so its stage state is not updated again.
        If Not Ds.TblEstudio(0).terminado Then
            Me.actualizarEstado = True
        End If
    End Sub
    ''' <summary>
    ''' Llena el grid con el perfilRiesgoInherente
    ''' </summary>
    ''' <param name="idEstudio">identificador del estudio</param>
    ''' <remarks></remarks>
    Private Sub LlenarPerfilRiesgoInherente(ByVal idEstudio As Int32)
        Dim Ds As DsEstudioAmenazaArea
        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Ds = servicio.ConsultarRiesgoInherentePorAreaOrganizacional(idEstudio)
        gvPerfilRIAreaOrg.DataSource = Ds
        gvPerfilRIAreaOrg.DataBind()
        gvPerfilRIAreaOrg.Visible = True
        ' The chart report gets the same study id as the grid, so both show the same study.
        Dim reporte As ReporteGraficaPerfileriesgoInherentePorArea = rvReporteGraficaPerfileriesgoInherentePorArea.Report
        reporte.IdEstudio = idEstudio
    End Sub
    ''' <summary>
    ''' Actualiza el estado de la etapa 2
    ''' </summary>
    ''' <param name="idEstudio">identificador del estudio</param>
    ''' <remarks></remarks>
    Protected Sub ActualizarEstadoPerfilRIArea(ByVal idEstudio As Int32)
        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim sesionActual As Sesion = Session(WebCambios.DATOS_SESION)
        ' The update runs only when both hold: the session profile is not 6 and the study is
        ' unfinished. For example, a user with profile 6 on an unfinished study triggers no
        ' update. And evaluates both sides, but each is a plain Boolean.
        If sesionActual.IdPerfil <> 6 And actualizarEstado Then servicio.ActualizarEstadoPerfilRIPorArea(idEstudio)
    End Sub
    Protected Sub gvPerfilRIAreaOrg_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvPerfilRIAreaOrg.RowCommand
        If e.CommandName = "VER" Then
            ' The row's CommandArgument is passed on as IdArea to the second-level page, along
            ' with the current company, study and user.
            Response.Redirect("PerfilRIAreaOrganizacionalNivelDos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text &
                              "&idEstudio=" & Me.lblIdEstudio.Text & "&IdArea=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    Protected Sub gvPerfilRIAreaOrg_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvPerfilRIAreaOrg.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblColor As Label = e.Row.FindControl("lblColor")
            ' The colour name in the row's hidden label sets the fifth cell's background and text
            ' colour; any other text leaves that cell unstyled.
            Select Case lblColor.Text

                Case "rojo"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.White
                Case "verde"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.White
            End Select

        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Opens the stage-two report page with the same company, study and user ids the page was
        ' loaded with.
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorArea.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
