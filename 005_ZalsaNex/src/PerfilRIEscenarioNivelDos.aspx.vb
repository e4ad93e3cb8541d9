Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data
Imports Com.Alvozo.Reportes
''' <summary>
''' Shows the inherent-risk profile of one scenario in a study, split into up to three risk levels,
''' and lets the user drill into a level or open a report. On first load, Page_Load reads the study
''' and scenario ids from the query string and fills the company and study labels, the scenario
''' data, the per-level values and the chart's parameters. It then builds the header menu and
''' applies permissions. The page fields start empty on every request, so the ids are kept in labels
''' across postbacks. The link and button handlers read those labels back to build their redirect
''' URLs.
''' </summary>
Public Class PerfilRIEscenarioNivelDos
    Inherits BasePage
    ''' <summary>
    ''' Restored from lblIdEscenario at the end of every Page_Load, so postback handlers such as
    ''' btnReporte_Click see the scenario id.
    ''' </summary>
    Dim idEscenario As Integer
    ''' <summary>
    ''' These two are set only inside the level link handlers, just before redirecting, and carry
    ''' nothing between requests.
    ''' </summary>
    Dim idNivel As Integer
    Dim idEstudioAmenazaEscenario As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' ConsultarEmpresa also fills the company and study name labels as a side effect.
                lblIdEmpresa.Text = ConsultarEmpresa(CInt(lblIdEstudio.Text))
            End If

            If Not IsNothing(Request("IdEscenario")) Then
                idEscenario = CInt(Request("IdEscenario"))
                ' Both loaders convert lblIdEstudio with CInt, so they need IdEstudio to have been
                ' supplied with a numeric value.
                LlenarDatosEscenario(CInt(lblIdEstudio.Text), idEscenario)
                LlenarNivelRiesgoInherente(CInt(lblIdEstudio.Text), idEscenario)
            End If

            lblIdEscenario.Text = Request("IdEscenario")
            ' Catches the case where the company label was not filled above; it still needs
            ' lblIdEstudio to hold a number.
            If lblIdEmpresa.Text = "" Then
                lblIdEmpresa.Text = ConsultarEmpresa(CInt(lblIdEstudio.Text))
            End If

            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same query string feeds both the menu and the breadcrumb; for example, company
            ' 3, user 7 and study 12 give "?idEmpresa=3&idUsuario=7&idEstudio=12".
            Dim ligas As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text
            encabezado.CargarMenu("0404", 6, ligas, lblIdEstudio.Text, lblIdEmpresa.Text)
            encabezado.RutaPagina("0404030703", ligas)
            Permisos()
        End If

        ' Runs on postbacks too, restoring idEscenario from the label written on first load.
        If lblIdEscenario.Text <> "" Then
            idEscenario = CInt(lblIdEscenario.Text)
        End If
    End Sub

    Private Sub Permisos()
        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim dao As New DaoUsuario
        Dim dsPerfil As DataSet = dao.PerfilUsuario(datosSesion.IdUsuario, Me.lblIdEmpresa.Text, 0)
        ' The report button is shown only when the profile table has at least one row and its
        ' first row's idPerfil is 16; an empty table hides it.
        Me.btnReporte.Visible = dsPerfil.Tables(0).Rows.Count > 0 AndAlso dsPerfil.Tables(0).Rows(0)("idPerfil") = 16
    End Sub

    ''' <summary>
    ''' Reads only the first row of TblEstudio, so an empty result throws on Item(0). The return
    ''' type is undeclared and is therefore Object.
    ''' </summary>
    Public Function ConsultarEmpresa(ByVal idEstudio As Integer)
        Dim datosEstudio As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datosEstudio = servicio.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = datosEstudio.TblEstudio.Item(0).idEmpresa
        lblNombreEmpresa.Text = datosEstudio.TblEstudio.Item(0).nombreEmpresa
        lblNombreEstudio.Text = datosEstudio.TblEstudio.Item(0).nombreEstudio
        Return datosEstudio.TblEstudio.Item(0).idEmpresa
    End Function

    ''' <summary>
    ''' Only the first returned row is shown.
    ''' </summary>
    Private Sub LlenarDatosEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer)
        Dim datosEscenario As DsEstudioAmenazaEscenario
        Dim servicio As ISistemaGestionRiesgosEtapaDos
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        datosEscenario = servicio.ConsultarDatosEscenario(idEstudio, idEscenario)
        lblAmenazas.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(0).TotalAmenazas
        lblEscenario.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(0).descripcionEscenario
        lblRiesgoInherente.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(0).RiesgoInherente
        lblSignificadoRiesgo.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(0).significadoRiesgo
    End Sub

    Private Sub LlenarNivelRiesgoInherente(ByVal idEstudio As Integer, ByVal idEscenario As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaDos
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim secuencia As Integer
        Dim datosEscenario As DsEstudioAmenazaEscenario

        datosEscenario = servicio.ConsultarNivelRiesgoInherentePorEscenario(idEstudio, idEscenario)
        secuencia = 0
        ' The loop indexes rows with secuencia instead of using fila; the two stay in step because
        ' secuencia starts at 0 and rises once per row. Rows whose idNivel is not 1, 2 or 3 are
        ' skipped but still advance the counter.
        For Each fila As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow In datosEscenario.TblEstudioAmenazaEscenario.Rows

            If datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idNivel = 1 Then
                Me.lblMuyAlto.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).nivelRiesgo
                ' lblIdEstudioAmenazaEscenario is overwritten by each matching row, so the last
                ' match wins for all three links. For example, rows with idNivel 1 then 3 show
                ' both links, and both redirect with the second row's id.
                lblIdEstudioAmenazaEscenario.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idEstudioAmenazaEscenario
                lnkNivelMuyAlto.Visible = True
                lblIdNivelRojo.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idNivel
            ElseIf datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idNivel = 2 Then
                lblAlto.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).nivelRiesgo
                lblIdEstudioAmenazaEscenario.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idEstudioAmenazaEscenario
                lnkNivelAlto.Visible = True
                lblIdNivelAmarillo.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idNivel
            ElseIf datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idNivel = 3 Then
                lblAceptable.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).nivelRiesgo
                lblIdEstudioAmenazaEscenario.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idEstudioAmenazaEscenario
                lnkNivelAceptable.Visible = True
                lblIdNivelVerde.Text = datosEscenario.TblEstudioAmenazaEscenario.Item(secuencia).idNivel
            End If
            secuencia = secuencia + 1

        Next

        Dim grafica As ReporteGraficaPerfileriesgoInherentePorEscenarioNivel2
        ' Passes the same study and scenario ids to the report in the viewer, so the chart matches
        ' the labels.
        grafica = CType(rvReporteGraficaPerfileriesgoInherentePorEscenarioNivel2.Report, ReporteGraficaPerfileriesgoInherentePorEscenarioNivel2)
        grafica.IdEstudio = idEstudio
        grafica.IdEscenario = idEscenario

    End Sub

    Protected Sub lnkNivelMuyAlto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkNivelMuyAlto.Click
        ' The level label is filled only when a row with that idNivel existed, which is also the
        ' only case that makes this link visible.
        idNivel = CInt(lblIdNivelRojo.Text)
        idEstudioAmenazaEscenario = CInt(lblIdEstudioAmenazaEscenario.Text)
        Response.Redirect("PerfilRIEscenarioNivelTres.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&IdEstudioAmenazaEscenario=" & idEstudioAmenazaEscenario & "&IdNivel=" & idNivel & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub lnkNivelAlto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkNivelAlto.Click
        idNivel = CInt(lblIdNivelAmarillo.Text)
        idEstudioAmenazaEscenario = CInt(lblIdEstudioAmenazaEscenario.Text)
        Response.Redirect("PerfilRIEscenarioNivelTres.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&IdEstudioAmenazaEscenario=" & idEstudioAmenazaEscenario & "&IdNivel=" & idNivel & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub lnkNivelAceptable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkNivelAceptable.Click
        idNivel = CInt(lblIdNivelVerde.Text)
        idEstudioAmenazaEscenario = CInt(lblIdEstudioAmenazaEscenario.Text)
        Response.Redirect("PerfilRIEscenarioNivelTres.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&IdEstudioAmenazaEscenario=" & idEstudioAmenazaEscenario & "&IdNivel=" & idNivel & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' idEscenario here comes from the label restored in Page_Load, not from the query string
        ' of this postback.
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorEscenarioNivel2.aspx" & _
                          "?IdEmpresa=" & lblIdEmpresa.Text & _
                          "&IdEstudio=" & lblIdEstudio.Text & _
                          "&IdEscenario=" & idEscenario & _
                          "&idUsuario=" & Request("idUsuario"))
    End Sub


End Class
