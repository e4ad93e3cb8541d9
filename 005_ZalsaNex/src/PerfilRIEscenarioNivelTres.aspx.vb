Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
''' <summary>
''' Shows one risk scenario of a study: header data, a grid of how its threats spread over loss
''' ranges, and a chart report, with links to the next page and to a printable report. On first
''' load, the query string's IdEstudioAmenazaEscenario is turned into study and scenario ids, and
''' these feed the service calls that fill labels and the grid. The master page menu is then built,
''' and the report button is shown or hidden by the user's profile. Labels act as state across
''' postbacks: Page_Load copies them back into the fields, which the two redirect handlers then use.
''' </summary>
Public Class PerfilRIEscenarioNivelTres
    Inherits BasePage

    ''' <summary>
    ''' Instance fields start at zero on every request, so after the first load they only hold
    ''' values that Page_Load copies back from labels.
    ''' </summary>
    Dim idEscenario As Int32
    Dim idNivel As Int32
    Dim idEstudioAmenazaEscenario As Int32
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not (IsPostBack) Then
            lblIdEmpresa.Text = Request("idEmpresa")
            lblIdEstudio.Text = Request("idEstudio")
            If Not IsNothing(Request("IdEstudioAmenazaEscenario")) Then
                idEstudioAmenazaEscenario = Request("IdEstudioAmenazaEscenario")
                idNivel = Request("IdNivel")
                lblIdEstudio.Text = ConsultarDatosEscenarioAndEstudio(idEstudioAmenazaEscenario)

                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                idEscenario = lblIdEscenario.Text

                ' Overwrites lblIdEmpresa with the scenario's company, so the menu link built
                ' below uses that value rather than the query string's.
                LlenarDatosEscenario(lblIdEstudio.Text, idEscenario)
                ' Writes lblIdNivel, which later postbacks read to restore idNivel and
                ' idEscenario.
                LlenarAmenazasPorRangosdePerdida(lblIdEstudio.Text, idEscenario, idNivel)
            End If
            Dim objMaster As EncabezadoAudap = Me.Master
            Dim contenidoResponse As String = "?idEmpresa=" + Me.lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Me.lblIdEstudio.Text
            objMaster.CargarMenu("0404", 6, contenidoResponse, lblIdEstudio.Text, lblIdEmpresa.Text)

            objMaster.RutaPagina("0404030703", contenidoResponse)
            Permisos()
        End If

        ' Restores the fields on every request, postbacks included; if the labels are empty,
        ' idNivel and idEscenario stay 0.
        If lblIdNivel.Text <> "" Then

            idNivel = lblIdNivel.Text
            idEscenario = lblIdEscenario.Text
        End If
        If lblIdEstudioAmenazaEscenario.Text <> "" Then
            idEstudioAmenazaEscenario = lblIdEstudioAmenazaEscenario.Text

        End If
    End Sub
    Private Sub Permisos()
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim ds As DataSet
        Dim objDaoUsuario As DaoUsuario = New DaoUsuario
        ds = objDaoUsuario.PerfilUsuario(datosSesion.IdUsuario, Me.lblIdEmpresa.Text, 0)
        ' The button is visible only when the first profile row has idPerfil 16; AndAlso stops the
        ' row lookup when the table is empty.
        btnReporte.Visible = ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Rows(0)("idPerfil") = 16
    End Sub
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim EstudioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim nombresAndEmpresa As DsEstudio

        'Cargamos el nombre de la empresa
        nombresAndEmpresa = EstudioEtapaUno.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = nombresAndEmpresa.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = nombresAndEmpresa.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Uses only the first returned row, fills lblIdEstudio and lblIdEscenario as a side effect,
    ''' and returns the study id as text in an untyped result.
    ''' </summary>
    Function ConsultarDatosEscenarioAndEstudio(ByVal idEstudioAmenazaEscenario As Integer)
        Dim EstudioEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dtsDatoEscenarioAndEstudio As DsEstudioAmenazaEscenario
        dtsDatoEscenarioAndEstudio = EstudioEtapaDos.CargarIdentificadoresDeEstudioAndEscenario(idEstudioAmenazaEscenario)
        'Cargamos resultados de datos del escenario
        Me.lblIdEstudio.Text = dtsDatoEscenarioAndEstudio.TblEstudioAmenazaEscenario(0).idEstudio
        Me.lblIdEscenario.Text = dtsDatoEscenarioAndEstudio.TblEstudioAmenazaEscenario(0).idEscenario

        Return lblIdEstudio.Text

    End Function
    Private Sub LlenarDatosEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer)
        Dim EstudioEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dtsDatoEscenario As DsEstudioAmenazaEscenario
        dtsDatoEscenario = EstudioEtapaDos.ConsultarDatosEscenario(idEstudio, idEscenario)
        'Cargamos resultados de datos del escenario
        Me.lblIdEmpresa.Text = dtsDatoEscenario.TblEstudioAmenazaEscenario(0).idEmpresa
        Me.lblAmenazas.Text = dtsDatoEscenario.TblEstudioAmenazaEscenario(0).TotalAmenazas
        Me.lblEscenario.Text = dtsDatoEscenario.TblEstudioAmenazaEscenario(0).descripcionEscenario
        Me.lblRiesgoInherente.Text = dtsDatoEscenario.TblEstudioAmenazaEscenario(0).RiesgoInherente
        Me.lblSignificadoRiesgo.Text = dtsDatoEscenario.TblEstudioAmenazaEscenario(0).significadoRiesgo
    End Sub
    ''' <summary>
    ''' The same three ids drive both the grid query and the chart report, so the grid and the chart
    ''' describe the same scenario and level.
    ''' </summary>
    Private Sub LlenarAmenazasPorRangosdePerdida(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idNivel As Integer)

        Dim EstudioEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dtsRangoPerdida As DsRangoPerdidaEstudio
        'Cargamos los rangos de perdida
        dtsRangoPerdida = EstudioEtapaDos.ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario(idEstudio, idEscenario, idNivel)
        Me.gvRangoPerdida.DataSource = dtsRangoPerdida
        Me.gvRangoPerdida.DataBind()
        Me.gvRangoPerdida.Visible = True

        'Carga del objeto reportevier 
        Dim objReporte As ReporteGraficaPerfileriesgoInherentePorEscenarioNivel3 = rvReporteGraficaPerfileriesgoInherentePorEscenarioNivel3.Report

        objReporte.IdEstudio = idEstudio
        objReporte.IdEscenario = idEscenario
        objReporte.IdNivel = idNivel
        ' Kept in a label so idNivel survives postbacks.
        lblIdNivel.Text = idNivel

    End Sub

    Protected Sub gvRangoPerdida_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvRangoPerdida.RowCommand

        ' Taken from the request instead of the fields; a missing IdNivel or
        ' IdEstudioAmenazaEscenario fails the Int32 conversion.
        idNivel = Request("IdNivel")
        idEstudioAmenazaEscenario = Request("IdEstudioAmenazaEscenario")
        If e.CommandName = "VER" Then

            ' The row's CommandArgument is passed on as IdRango, the loss range whose detail the
            ' next page shows.
            Response.Redirect("PerfilRIEscenarioNivelCuatro.aspx?idEmpresa=" + Me.lblIdEmpresa.Text + "&idEstudio=" + Me.lblIdEstudio.Text + "&IdNivel=" & idNivel & "&IdRango=" & e.CommandArgument & "&IdEstudioAmenazaEscenario=" & idEstudioAmenazaEscenario & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' idEscenario and idNivel here are the values Page_Load restored from labels on this
        ' postback.
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorEscenarioNivel3.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdEstudio=" + lblIdEstudio.Text + "&IdEscenario=" & idEscenario & "&IdNivel=" & idNivel & "&idUsuario=" + Request("idUsuario"))
    End Sub
End Class
