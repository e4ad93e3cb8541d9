Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes

''' <summary>
''' Page showing how a study's threats in one organizational area spread across loss ranges. It
''' links to the level-four detail for a range and to a printable report. A new page instance
''' handles each request, so the three integer fields start at zero every time and are refilled from
''' the query string or from labels.
''' </summary>
Public Class PerfilRIAreaOrganizacionalNivelTres
    Inherits BasePage

    Private idArea, idNivel, idEstudioAmenazaArea As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All loading happens on the first request. Postbacks rely on the labels filled here, so
        ' every handler below reads its ids back from labels or from the request.
        If Not IsPostBack Then
            lblIdEstudio.Text = Request("idEstudio")
            lblIdEmpresa.Text = Request("idEmpresa")

            ' The threat-area id is what triggers loading. Without it, only the header menu and
            ' permissions are set up and the grid stays unbound.
            If Not IsNothing(Request("IdEstudioAmenazaArea")) Then
                idEstudioAmenazaArea = Request("IdEstudioAmenazaArea")
                idNivel = Request("IdNivel")
                ' Overwrites the idEstudio query value with the study that owns this threat-area
                ' record, and also sets lblIdArea as a side effect.
                lblIdEstudio.Text = ConsultarDatosAreaAndEstudio(idEstudioAmenazaArea)
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)

                ' An explicit idArea in the query string takes precedence over the area id
                ' returned by ConsultarDatosAreaAndEstudio.
                If Not IsNothing(Request("idArea")) Then
                    lblIdArea.Text = Request("idArea")
                End If

                idArea = lblIdArea.Text

                LlenarDatosArea(lblIdEstudio.Text, idArea)
                LlenarAmenazasPorRangosdePerdida(lblIdEstudio.Text, idArea, idNivel)
            End If

            ' lblIdNivel is filled only by LlenarAmenazasPorRangosdePerdida, so this branch runs
            ' only after the grid was loaded.
            If lblIdNivel.Text <> "" Then
                idNivel = CInt(lblIdNivel.Text)
                idArea = lblIdArea.Text
            End If

            If lblIdEstudioAmenazaArea.Text <> "" Then

                idEstudioAmenazaArea = lblIdEstudioAmenazaArea.Text

            End If

            Dim encabezado As EncabezadoAudap
            encabezado = Me.Master

            Dim query As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            encabezado.CargarMenu("0404", 6, query, lblIdEstudio.Text, lblIdEmpresa.Text)
            encabezado.RutaPagina("0404030702", query)

            Permisos()

        End If
    End Sub

    ''' <summary>
    ''' The report button is shown only when the user's first profile row for this company has
    ''' idPerfil 16. An empty profile result hides it.
    ''' </summary>
    Private Sub Permisos()

        Dim ds As DataSet
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ds = daoUsuario.PerfilUsuario(datosSesion.IdUsuario, lblIdEmpresa.Text, 0)
        Me.btnReporte.Visible = (ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Rows(0)("idPerfil") = 16)


    End Sub

    ''' <summary>
    ''' The string study id is converted implicitly to Integer, and only the first study row is
    ''' read.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaUno
        Dim ds As DsEstudio
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Returns the study id as text, and stores both the study and area ids in labels for later
    ''' use.
    ''' </summary>
    Function ConsultarDatosAreaAndEstudio(ByVal idEstudioAmenazaArea As Integer)

        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        Dim ds As DsEstudioAmenazaArea
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = servicio.CargarIdentificadoresDeEstudioAndAreaOrganizacional(idEstudioAmenazaArea)
        lblIdEstudio.Text = ds.TblEstudioAmenazaArea(0).idEstudio
        lblIdArea.Text = ds.TblEstudioAmenazaArea(0).idArea
        Return lblIdEstudio.Text
    End Function

    ''' <summary>
    ''' Replaces lblIdEmpresa, which was first taken from the query string, with the company of the
    ''' area record, and fills the summary labels from the first row.
    ''' </summary>
    Private Sub LlenarDatosArea(ByVal idEstudio As Integer, ByVal idArea As Integer)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        Dim ds As DsEstudioAmenazaArea
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = servicio.ConsultarDatosArea(idEstudio, idArea)

        lblIdEmpresa.Text = ds.TblEstudioAmenazaArea(0).idEmpresa
        lblAmenazas.Text = ds.TblEstudioAmenazaArea(0).totalAmenazas
        lblArea.Text = ds.TblEstudioAmenazaArea(0).nombreArea
        lblRiesgoInherente.Text = ds.TblEstudioAmenazaArea(0).RiesgoInherente
        lblSignificadoRiesgo.Text = ds.TblEstudioAmenazaArea(0).significadoRiesgo

    End Sub

    ''' <summary>
    ''' Binds the loss-range grid and points the embedded report at the same study, area and level.
    ''' </summary>
    Private Sub LlenarAmenazasPorRangosdePerdida(ByVal idEstudio As Integer, ByVal idArea As Integer, _
                                          ByVal idNivel As Integer)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        Dim ds As DsRangoPerdidaEstudio
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = servicio.ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(idEstudio, idArea, idNivel)
        gvRangoPerdida.DataSource = ds
        gvRangoPerdida.DataBind()
        gvRangoPerdida.Visible = True

        '************** Aqui estamos iniciarlizando las variables del reporte
        Dim reporte As ReporteGraficaPerfileriesgoInherentePorAreaNivel3
        reporte = rvReporteGraficaPerfileriesgoInherentePorAreaNivel3.Report
        reporte.IdEstudio = idEstudio
        reporte.IdArea = idArea
        reporte.IdNivel = idNivel

        ' Storing the level in a label lets btnReporte_Click recover it on a postback, when the
        ' fields are zero again.
        lblIdNivel.Text = idNivel

    End Sub

    ''' <summary>
    ''' The fields are reset on postback, so the level and threat-area id are read again from the
    ''' request before building the link.
    ''' </summary>
    Protected Sub gvRangoPerdida_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvRangoPerdida.RowCommand

        idNivel = Request("IdNivel")
        idEstudioAmenazaArea = Request("IdEstudioAmenazaArea")

        If e.CommandName = "VER" Then
            ' For a "VER" command, e.CommandArgument carries the range id of the clicked row.
            Response.Redirect("PerfilRIAreaOrganizacionalNivelCuatro.aspx?IdEmpresa=" & lblIdEmpresa.Text & _
                              "&IdEstudio=" & lblIdEstudio.Text & _
                              "&IdNivel=" & idNivel & _
                              "&IdRango=" & e.CommandArgument & _
                              "&IdEstudioamenazaArea=" & idEstudioAmenazaArea & _
                              "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' If the label is empty, idNivel keeps its default of zero and the report page receives
        ' IdNivel=0.
        If lblIdNivel.Text <> "" Then
            idNivel = CInt(lblIdNivel.Text)
        End If
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorAreaNivel3.aspx?IdEmpresa=" & lblIdEmpresa.Text & _
                          "&IdEstudio=" & lblIdEstudio.Text & _
                          "&IdArea=" & lblIdArea.Text & _
                          "&IdNivel=" & idNivel & _
                          "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
