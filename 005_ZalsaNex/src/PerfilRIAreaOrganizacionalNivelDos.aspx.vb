Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes

''' <summary>
''' Shows the second-level inherent-risk profile for one organizational area of a study. On first
''' load it reads the study and area ids from the query string, then fills labels with company,
''' study and area data from the risk-management services. It also shows one link for each risk
''' level the area has and builds the master page menu. Event handlers run on later requests, when
''' the instance fields start fresh, so they read the ids back from the labels filled here. Each
''' link and the report button redirects to another page, passing those ids and the user id from the
''' current query string.
''' </summary>
Public Class PerfilRIAreaOrganizacionalNivelDos
    Inherits BasePage

    Dim idArea As Integer
    Dim idNivel As Integer
    Dim idEstudioAmenazaArea As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All loading runs only on the first request; postbacks reuse what the labels hold.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                ' ConsultarEmpresa already writes lblIdEmpresa itself and returns the same id, so
                ' this assignment repeats that value.
                Me.lblIdEmpresa.Text = ConsultarEmpresa(Me.lblIdEstudio.Text)
            End If
            If Not IsNothing(Request("IdArea")) Then
                Me.idArea = Request("IdArea")
                ' Both calls use the study id stored just above, so the IdEstudio block must run
                ' first.
                LlenarDatosArea(Me.lblIdEstudio.Text, Me.idArea)
                LlenarNivelRiesgoInherente(Me.lblIdEstudio.Text, Me.idArea)
            End If
            Me.lblIdArea.Text = Request("IdArea")
            ' The company is looked up again only when its label is still empty and a study id is
            ' present.
            If Me.lblIdEmpresa.Text = "" AndAlso Me.lblIdEstudio.Text <> "" Then
                Me.lblIdEmpresa.Text = ConsultarEmpresa(Me.lblIdEstudio.Text)
            End If
            If Me.lblIdArea.Text <> "" Then
                Me.idArea = Me.lblIdArea.Text
            End If
            ' CType throws if the master page is not an EncabezadoAudap. For study 12, company 3
            ' and user 7, parametros is "?idEmpresa=3&idUsuario=7&idEstudio=12", and both the menu
            ' and the page path receive it.
            Dim paginaCarga As ZalsaNex.EncabezadoAudap = CType(Me.Master, ZalsaNex.EncabezadoAudap)
            Dim parametros As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text
            paginaCarga.CargarMenu("0404", 6, parametros, Me.lblIdEstudio.Text, Me.lblIdEmpresa.Text)
            paginaCarga.RutaPagina("0404030702", parametros)
            ' Runs last because it reads the company id set above.
            Permisos()
        End If
    End Sub
    ''' <summary>
    ''' Enables the report button only when the user has a profile row for this company and its
    ''' first row has idPerfil 16. With no rows, the button stays disabled.
    ''' </summary>
    Private Sub Permisos()
        Dim datosSesion As ZalsaNex.Sesion
        datosSesion = Session(WebCambios.DATOS_SESION)
        Dim dsPerfil As DataSet
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        dsPerfil = daoUsuario.PerfilUsuario(datosSesion.IdUsuario, Me.lblIdEmpresa.Text, 0)
        Me.btnReporte.Enabled = (dsPerfil.Tables(0).Rows.Count > 0 AndAlso dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 16)
    End Sub

    ''' <summary>
    ''' Loads the study and uses only its first row. As a side effect it fills the company and study
    ''' labels, then returns the company id. No return type is declared, so the result is an Object.
    ''' </summary>
    Public Function ConsultarEmpresa(ByVal idEstudio As Integer)
        Dim proEstudio As ISistemaGestionRiesgosEtapaUno
        proEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim datosEstudio As DsEstudio
        datosEstudio = proEstudio.CargarEstudio(idEstudio)

        Me.lblIdEmpresa.Text = datosEstudio.TblEstudio.Item(0).idEmpresa
        Me.lblNombreEmpresa.Text = datosEstudio.TblEstudio.Item(0).nombreEmpresa
        Me.lblNombreEstudio.Text = datosEstudio.TblEstudio.Item(0).nombreEstudio
        Return datosEstudio.TblEstudio.Item(0).idEmpresa
    End Function

    ''' <summary>
    ''' Uses only the first row returned for the study and area to fill the summary labels.
    ''' </summary>
    Private Sub LlenarDatosArea(ByVal idEstudio As Integer, ByVal idArea As Integer)
        Dim proEstudio As ISistemaGestionRiesgosEtapaDos
        proEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim datosArea As DsEstudioAmenazaArea
        datosArea = proEstudio.ConsultarDatosArea(idEstudio, idArea)

        Me.lblAmenazas.Text = datosArea.TblEstudioAmenazaArea.Item(0).totalAmenazas
        Me.lblArea.Text = datosArea.TblEstudioAmenazaArea.Item(0).nombreArea
        Me.lblRiesgoInherente.Text = datosArea.TblEstudioAmenazaArea.Item(0).RiesgoInherente
        Me.lblSignificadoRiesgo.Text = datosArea.TblEstudioAmenazaArea.Item(0).significadoRiesgo
    End Sub

    ''' <summary>
    ''' Each row carries one risk level. Levels 1, 2 and 3 fill their own value label, reveal their
    ''' link and store the level id. Any other level is ignored.
    ''' </summary>
    Private Sub LlenarNivelRiesgoInherente(ByVal idEstudio As Integer, ByVal idArea As Integer)
        Dim proEstudio As ISistemaGestionRiesgosEtapaDos
        proEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim datosNivel As DsEstudioAmenazaArea
        datosNivel = proEstudio.ConsultarNivelRiesgoInherentePorArea(idEstudio, idArea)

        Dim registros As Integer = 0
        For Each rowEstudioAmenazaArea As DsEstudioAmenazaArea.TblEstudioAmenazaAreaRow In datosNivel.TblEstudioAmenazaArea.Rows
            ' The separate counter reads the same row as the loop variable, by index.
            Select Case datosNivel.TblEstudioAmenazaArea.Item(registros).idNivel
                Case 1
                    Me.lblMuyAlto.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).nivelRiesgo
                    ' Every matching row overwrites this shared label. For rows with levels 1 then
                    ' 3, it ends with the id from the level-3 row, and all three links redirect
                    ' with that one id.
                    Me.lblIdEstudioAmenazaArea.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).idEstudioAmenazaArea
                    Me.lnkNivelMuyAlto.Visible = True
                    Me.lblIdNivelRojo.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).idNivel
                Case 2
                    Me.lblAlto.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).nivelRiesgo
                    Me.lblIdEstudioAmenazaArea.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).idEstudioAmenazaArea
                    Me.lnkNivelAlto.Visible = True
                    Me.lblIdNivelAmarillo.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).idNivel
                Case 3
                    Me.lblAceptable.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).nivelRiesgo
                    Me.lblIdEstudioAmenazaArea.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).idEstudioAmenazaArea
                    Me.lnkNivelAceptable.Visible = True
                    Me.lblIdNivelVerde.Text = datosNivel.TblEstudioAmenazaArea.Item(registros).idNivel
            End Select
            registros = registros + 1
        Next
        ' Passes the study and area ids to the chart report shown on the page.
        Dim Report As ReporteGraficaPerfileriesgoInherentePorAreaNivel2 = CType(rvReporteGraficaPerfileriesgoInherentePorAreaNivel2.Report, ReporteGraficaPerfileriesgoInherentePorAreaNivel2)
        Report.IdEstudio = idEstudio
        Report.IdArea = idArea
    End Sub

    ''' <summary>
    ''' The level and area ids come from labels filled on first load. The redirect ends the request,
    ''' so the fields set here are used only to build the URL.
    ''' </summary>
    Protected Sub lnkNivelMuyAlto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkNivelMuyAlto.Click
        Me.idNivel = Me.lblIdNivelRojo.Text
        Me.idEstudioAmenazaArea = Me.lblIdEstudioAmenazaArea.Text
        Response.Redirect("PerfilRIAreaOrganizacionalNivelTres.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & _
        Me.lblIdEstudio.Text & "&IdEstudioAmenazaArea=" & Me.idEstudioAmenazaArea & "&IdNivel=" & Me.idNivel & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub lnkNivelAlto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkNivelAlto.Click
        Me.idNivel = Me.lblIdNivelAmarillo.Text
        Me.idEstudioAmenazaArea = Me.lblIdEstudioAmenazaArea.Text
        Response.Redirect("PerfilRIAreaOrganizacionalNivelTres.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & _
        Me.lblIdEstudio.Text & "&IdEstudioAmenazaArea=" & Me.idEstudioAmenazaArea & "&IdNivel=" & Me.idNivel & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub lnkNivelAceptable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkNivelAceptable.Click
        Me.idNivel = Me.lblIdNivelVerde.Text
        Me.idEstudioAmenazaArea = Me.lblIdEstudioAmenazaArea.Text
        Response.Redirect("PerfilRIAreaOrganizacionalNivelTres.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & _
        Me.lblIdEstudio.Text & "&IdEstudioAmenazaArea=" & Me.idEstudioAmenazaArea & "&IdNivel=" & Me.idNivel & "&idUsuario=" & Request("idUsuario"))
    End Sub


    ''' <summary>
    ''' The area id is read from the current query string's idArea, not from lblIdArea, so it is
    ''' empty if that parameter is absent.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorAreaNivel2.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & _
        "&IdEstudio=" & Me.lblIdEstudio.Text & "&IdArea=" & Request("idArea") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
