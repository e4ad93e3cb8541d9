Imports Com.Alvozo.LocalizadorServicios
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Page code-behind that links threats to one control objective of a study scenario. The study,
''' company and scenario ids are kept in labels on the first request, and every button handler later
''' reads them back from those labels instead of from the query string. The left grid lists scenario
''' threats that can be assigned and the right grid lists threats already assigned. Each button
''' sends a typed dataset to the stage-three service and then rebuilds both grids.
''' </summary>
Public Class EstablecerRelacionObjetivosControlConAmenazas
    Inherits BasePage

#Region "Atributos privados"
    ''' <summary>
    ''' Set by the checkbox handler from the clicked row and only read there; a new page instance is
    ''' built for each request, so it does not survive between postbacks.
    ''' </summary>
    Private idAmenaza As Int32
#End Region

#Region "Eventos"

    ''' <summary>
    ''' All loading happens only on the first request. On postbacks the grids and labels keep their
    ''' content through view state until a button handler rebinds them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The study id must be read first. ObtenerIdEmpresa fills lblIdEmpresa, and
            ' ActualizarEstado, RutaPagina and Permisos below all read that label.
            If Not IsNothing(Request("IdEstudio")) Then

                Me.lblIdEstudio.Text = Request("IdEstudio")
                lblIdEmpresa.Text = ObtenerIdEmpresa(lblIdEstudio.Text)

            End If
            If Not IsNothing(Request("IdEscenarioObjetivoEstudio")) Then

                Me.lblIdEscenarioObjetivoEstudio.Text = Request("IdEscenarioObjetivoEstudio")
                ' This call returns the scenario id and also writes the objective caption into
                ' lblObjetivo. That scenario id is then needed to load the assignable threats.
                Me.lblIdEstudioEscenario.Text = ConsultarDatosEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(lblIdEscenarioObjetivoEstudio.Text)

                LlenarRelacionEscenarioAmenazas(lblIdEstudioEscenario.Text)
                LlenarRelacionEstudioAmenazaObjetivo(lblIdEscenarioObjetivoEstudio.Text)
            End If
            ' The label is reassigned from the request even when the block above was skipped. In
            ' that case it gets Request's Nothing value, which shows as empty text.
            Me.lblIdEscenarioObjetivoEstudio.Text = Request("IdEscenarioObjetivoEstudio")
            ActualizarEstado()
            ' The breadcrumb query string repeats the company, study and user ids so that pages
            ' reached from it receive the same context.
            CType(Master, EncabezadoAudap).RutaPagina("04040406", "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
            Permisos()
        End If
    End Sub
    ''' <summary>
    ''' Advances the stage state of the study and then reloads the side menu. With no argument the
    ''' route is the later of the last finished menu and this page's code. The button handlers pass
    ''' "04040406" to force this page's own code.
    ''' </summary>
    Private Sub ActualizarEstado(Optional ByVal MenuLimite As String = "")
        Dim sitemap As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        Dim UltimoMenuTerminado As String = sitemap.UltimoMenuTerminado(Me.lblIdEstudio.Text, Me.lblIdEmpresa.Text)
        Dim ruta As String
        ' The menu codes are compared as strings. With equal-length digit codes this gives numeric
        ' order. For example, "04040501" is kept as the route, while "04040301" yields "04040406".
        ruta = IIf(UltimoMenuTerminado > "04040406", UltimoMenuTerminado, "04040406")
        If MenuLimite <> "" Then
            ruta = MenuLimite
        End If

        sitemap.ActualizarEstados(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, "T", "040404", ruta)
        Dim parametrosMenu As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")
        CType(Master, EncabezadoAudap).CargarMenu("0404", 6, parametrosMenu, Me.lblIdEstudio.Text, Me.lblIdEmpresa.Text)
    End Sub
    ''' <summary>
    ''' Disables all four assignment buttons in either of two cases: the study's EstadoE5 flag is
    ''' "T", or the user's profile for this company is one of the listed values. Both lookups read
    ''' only row 0, so each query must return at least one row.
    ''' </summary>
    Private Sub Permisos()
        Dim audDaoCierreEtapas As New audDaoCierreEtapas()
        ' The study id here comes straight from the request rather than from lblIdEstudio. A value
        ' that cannot be converted to an integer makes CType throw.
        Dim datosSet As System.Data.DataSet = audDaoCierreEtapas.ConsultarEstadoEtapa(CType(Request("idEstudio"), Integer))
        If datosSet.Tables(0).Rows(0)("EstadoE5") = "T" Then
            btnAsignarAmenaza.Enabled = False
            btnAsignarTodasAmenazas.Enabled = False
            btnDesasignarAmenaza.Enabled = False
            btnDesasignarTodasAmenazas.Enabled = False
        End If
        Dim oDaoUsuario As New DaoUsuario
        Dim dsDataset As System.Data.DataSet
        dsDataset = oDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Dim valor = dsDataset.Tables(0).Rows(0)("idPerfil")
        ' The match covers two enum members and the literal values 17 and 6. Any other profile
        ' leaves the buttons as the stage check left them.
        Dim condicionBoton = If(valor = Sesion.perfilEnum.Lider_del_equipo OrElse valor = 17 OrElse valor = Sesion.perfilEnum.Gestor_de_empresa OrElse valor = 6, True, False)
        If condicionBoton Then
            btnAsignarAmenaza.Enabled = False
            btnAsignarTodasAmenazas.Enabled = False
            btnDesasignarAmenaza.Enabled = False
            btnDesasignarTodasAmenazas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The return type is undeclared, so it returns Object. Page_Load turns the result into label
    ''' text. Only the first row of the result set is used, and the objective caption is set as a
    ''' side effect.
    ''' </summary>
    Private Function ConsultarDatosEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer)
        Dim dSobjetivoEstudioEscenario As DsEscenarioObjetivoEstudio
        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dSobjetivoEstudioEscenario = sistemaGestionRiesgos.ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(idEscenarioObjetivoEstudio)
        lblObjetivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblObjControl")) + ": " + dSobjetivoEstudioEscenario.TblEscenarioObjetivoEstudio(0).descripcionObjetivo
        Return dSobjetivoEstudioEscenario.TblEscenarioObjetivoEstudio(0).idEstudioEscenario
    End Function

    ''' <summary>
    ''' Binds the left grid of threats that can be assigned. The service receives both the scenario
    ''' id and the objective-study id held in lblIdEscenarioObjetivoEstudio. When no rows come back,
    ''' the grid is hidden and a localized notice takes its place.
    ''' </summary>
    Private Sub LlenarRelacionEscenarioAmenazas(ByVal idEstudioEscenario As Integer)
        Dim dsAmenazaEscenario As DsEstudioAmenazaEscenario
        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsAmenazaEscenario = sistemaGestionRiesgos.ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo(idEstudioEscenario, lblIdEscenarioObjetivoEstudio.Text)

        If dsAmenazaEscenario.Tables(0).Rows.Count <= 0 Then
            gvListaEscenarioAmenazas.Visible = False
            lblNoExisteParaRelacion.Visible = True
            lblNoExisteParaRelacion.Text = String.Format(GetLocalResourceObject("lblNoExisteParaRelacion"))
        Else
            gvListaEscenarioAmenazas.DataSource = dsAmenazaEscenario
            gvListaEscenarioAmenazas.DataBind()
            gvListaEscenarioAmenazas.Visible = True
            lblNoExisteParaRelacion.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Binds the right grid of threats already linked to this objective. Unlike the left grid, it
    ''' stays visible even when the result is empty.
    ''' </summary>
    Private Sub LlenarRelacionEstudioAmenazaObjetivo(ByVal idEscenarioObjetivoEstudio As Integer)
        Dim dsAmenazaObjetivo As DsEstudioAmenazaObjetivo
        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsAmenazaObjetivo = sistemaGestionRiesgos.ConsultarAmenazasPorIdEscenarioObjetivoEstudio(idEscenarioObjetivoEstudio)

        gvListaEstudioAmenazaObjetivo.DataSource = dsAmenazaObjetivo
        gvListaEstudioAmenazaObjetivo.DataBind()
        gvListaEstudioAmenazaObjetivo.Visible = True
    End Sub

    ''' <summary>
    ''' Fires per row. NamingContainer gives the GridViewRow that holds the clicked checkbox, so
    ''' FindControl reaches that row's threat id. The threat's description and detail are then shown
    ''' in the two text boxes.
    ''' </summary>
    Protected Sub chkSeleccionarAmenaza_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim clickedCheckBox As CheckBox = CType(sender, CheckBox)
        Dim row As GridViewRow = CType(clickedCheckBox.NamingContainer, GridViewRow)
        Dim lblIdAmenaza As Label = CType(row.FindControl("lblIdAmenaza"), Label)
        Dim dSamenaza As DsAmenaza
        Dim configuracionElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        configuracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        ' The label text is converted implicitly to Int32. A non-numeric id throws here.
        Me.idAmenaza = lblIdAmenaza.Text
        dSamenaza = configuracionElementoSGR.CargarAmenaza(Me.idAmenaza)
        txtDescripcionAmenaza.Text = dSamenaza.TblAmenaza(0).descripcionAmenaza
        txtDetalleAmenaza.Text = dSamenaza.TblAmenaza(0).detalleAmenaza
        ' Returns focus to the checkbox after the postback so the user stays on the same grid row.
        clickedCheckBox.Focus()
    End Sub

    ''' <summary>
    ''' Sends every row of the left grid, checked or not, as a new link to this objective. The
    ''' dataset is still saved when the grid has no rows.
    ''' </summary>
    Protected Sub btnAsignarTodasAmenazas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAsignarTodasAmenazas.Click
        Dim dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo = New DsEstudioAmenazaObjetivo()
        Dim contador = 0
        Dim row4 As GridViewRow
        For Each row4 In gvListaEscenarioAmenazas.Rows
            Dim lblIdEstudioAmenazaEscenario As Label = CType(row4.FindControl("lblIdEstudioAmenazaEscenario"), Label)
            ' Each pass appends an empty row and then fills it by index. Because contador counts
            ' appended rows, index contador always points at the row just added.
            dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.AddTblEstudioAmenazaObjetivoRow(dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.NewTblEstudioAmenazaObjetivoRow())
            ' The link id is set to 0, and the other two columns carry the scenario-threat id and
            ' the objective-study id being joined.
            dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEstudioAmenazaObjetivo = 0
            dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEstudioAmenazaEscenario = lblIdEstudioAmenazaEscenario.Text
            dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEscenarioObjetivoEstudio = lblIdEscenarioObjetivoEstudio.Text

            contador += 1
        Next
        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Try
            sistemaGestionRiesgos.GuardarRelacionObjetivoAmenazaEnEstudio(dsEstudioAmenazaObjetivo)
            ActualizarEstado("04040406")
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblRelacionExito"))
            lblExito.Visible = True
            lblNoSeleccion.Visible = False
        Catch expLogicaNegocio As ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = expLogicaNegocio.Message
            lblNoSeleccion.Visible = True
        Finally
        End Try
        ' Both grids are rebound after either outcome, so each list shows what the service stored
        ' even when the save failed.
        LlenarRelacionEscenarioAmenazas(lblIdEstudioEscenario.Text)
        LlenarRelacionEstudioAmenazaObjetivo(lblIdEscenarioObjetivoEstudio.Text)
    End Sub

    ''' <summary>
    ''' Same save as assigning all threats, but only checked rows of the left grid are sent.
    ''' </summary>
    Protected Sub btnAsignarAmenaza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAsignarAmenaza.Click
        Dim dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo = New DsEstudioAmenazaObjetivo()
        Dim contador = 0
        Dim row4 As GridViewRow
        Dim myCheckBox As CheckBox
        For Each row4 In gvListaEscenarioAmenazas.Rows
            myCheckBox = CType(row4.FindControl("chkSeleccionarAmenaza"), CheckBox)
            If myCheckBox.Checked Then
                Dim lblIdEstudioAmenazaEscenario As Label = CType(row4.FindControl("lblIdEstudioAmenazaEscenario"), Label)

                dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.AddTblEstudioAmenazaObjetivoRow(dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.NewTblEstudioAmenazaObjetivoRow())
                dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEstudioAmenazaObjetivo = 0
                dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEstudioAmenazaEscenario = lblIdEstudioAmenazaEscenario.Text
                dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEscenarioObjetivoEstudio = lblIdEscenarioObjetivoEstudio.Text

                contador += 1
            Else
                lblNoSeleccion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoSeleccion"))
                lblNoSeleccion.Visible = True
            End If
        Next

        ' Example: three rows with one checked leaves contador at 1, so the notice is hidden and
        ' success is shown. With none checked, the notice stays and the empty dataset is still
        ' sent.
        If contador <> 0 Then lblNoSeleccion.Visible = False

        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Try
            sistemaGestionRiesgos.GuardarRelacionObjetivoAmenazaEnEstudio(dsEstudioAmenazaObjetivo)
            ActualizarEstado("04040406")
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblRelacionExito"))
            ' The visibility of the selection notice decides which message wins. The success text
            ' is set either way, but it is shown only when nothing was left unselected.
            If lblNoSeleccion.Visible Then
                lblExito.Visible = False
            Else
                lblNoSeleccion.Visible = False
                lblExito.Visible = True
            End If
        Catch expLogicaNegocio As ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = expLogicaNegocio.Message
            lblNoSeleccion.Visible = True
        Finally
        End Try
        LlenarRelacionEscenarioAmenazas(lblIdEstudioEscenario.Text)
        LlenarRelacionEstudioAmenazaObjetivo(lblIdEscenarioObjetivoEstudio.Text)
    End Sub

    ''' <summary>
    ''' Removes the checked links from the right grid. Only the link id is filled in each row sent
    ''' to the service.
    ''' </summary>
    Protected Sub btnDesasignarAmenaza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDesasignarAmenaza.Click
        Dim dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo = New DsEstudioAmenazaObjetivo()
        Dim contador = 0

        Dim row4 As GridViewRow
        Dim myCheckBox As CheckBox
        For Each row4 In gvListaEstudioAmenazaObjetivo.Rows
            myCheckBox = CType(row4.FindControl("chkDesmarcarAmenaza"), CheckBox)
            If myCheckBox.Checked Then
                Dim lblIdEstudioAmenazaObjetivo As Label = CType(row4.FindControl("lblIdEstudioAmenazaObjetivo"), Label)

                dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.AddTblEstudioAmenazaObjetivoRow(dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.NewTblEstudioAmenazaObjetivoRow())
                ' The id comes from the grid's hidden label text and is converted implicitly to
                ' the typed column. Non-numeric text would throw before the service is called.
                dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEstudioAmenazaObjetivo = lblIdEstudioAmenazaObjetivo.Text
                contador += 1
            Else
                lblNoSeleccion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoSeleccion"))
                lblNoSeleccion.Visible = True
            End If
        Next

        ' Uses the same notice-then-clear pattern as assigning selected threats. Example: two
        ' checked rows out of four hide the notice and show the removal success text.
        If contador <> 0 Then lblNoSeleccion.Visible = False

        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Try
            sistemaGestionRiesgos.EliminarRelacionObjetivoAmenazaEstudio(dsEstudioAmenazaObjetivo)
            ActualizarEstado("04040406")
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEliminarRelacionExito"))
            If lblNoSeleccion.Visible Then
                lblExito.Visible = False
            Else
                lblNoSeleccion.Visible = False
                lblExito.Visible = True
            End If
        Catch expLogicaNegocio As ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = expLogicaNegocio.Message
            lblNoSeleccion.Visible = True
        Finally
        End Try
        LlenarRelacionEscenarioAmenazas(lblIdEstudioEscenario.Text)
        LlenarRelacionEstudioAmenazaObjetivo(lblIdEscenarioObjetivoEstudio.Text)
    End Sub

    ''' <summary>
    ''' Sends every row of the right grid for removal, whatever its checkbox state. An empty grid
    ''' still calls the service with an empty dataset.
    ''' </summary>
    Protected Sub btnDesasignarTodasAmenazas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDesasignarTodasAmenazas.Click
        Dim dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo = New DsEstudioAmenazaObjetivo()
        Dim contador = 0
        Dim row4 As GridViewRow
        Dim myCheckBox As CheckBox
        For Each row4 In gvListaEstudioAmenazaObjetivo.Rows
            myCheckBox = CType(row4.FindControl("chkDesmarcarAmenaza"), CheckBox)

            Dim lblIdEstudioAmenazaObjetivo As Label = CType(row4.FindControl("lblIdEstudioAmenazaObjetivo"), Label)
            dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.AddTblEstudioAmenazaObjetivoRow(dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo.NewTblEstudioAmenazaObjetivoRow())
            dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo(contador).idEstudioAmenazaObjetivo = lblIdEstudioAmenazaObjetivo.Text
            contador += 1
        Next

        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Try
            sistemaGestionRiesgos.EliminarRelacionObjetivoAmenazaEstudio(dsEstudioAmenazaObjetivo)
            ActualizarEstado("04040406")
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEliminarRelacionExito"))
            ' There is no selection notice in this path, so a successful call always shows the
            ' success label.
            lblNoSeleccion.Visible = False
            lblExito.Visible = True
        Catch expLogicaNegocio As ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = expLogicaNegocio.Message
            lblNoSeleccion.Visible = True
        Finally
        End Try
        LlenarRelacionEscenarioAmenazas(lblIdEstudioEscenario.Text)
        LlenarRelacionEstudioAmenazaObjetivo(lblIdEscenarioObjetivoEstudio.Text)
    End Sub

    ''' <summary>
    ''' Loads the study once and copies its company id, company name and study name into labels. The
    ''' company id is returned as an Integer converted from that label. Page_Load then writes the
    ''' same value back into lblIdEmpresa.
    ''' </summary>
    Private Function ObtenerIdEmpresa(ByVal idEstudio As Integer) As Integer

        Dim estudio As DsEstudio
        Dim sgrCU01 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = sgrCU01.CargarEstudio(idEstudio)
        ' Only the first row is read, so the study must exist, or indexing row 0 throws.
        lblIdEmpresa.Text = estudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio

        Return lblIdEmpresa.Text

    End Function

#End Region

End Class
