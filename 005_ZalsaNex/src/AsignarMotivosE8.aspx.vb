Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports System.Web

Partial Public Class AsignarMotivosE8
    Inherits BasePage

    ''' <summary>
    ''' Runs its setup only on the first request, because postbacks depend on label text set here:
    ''' lblidFechaCorte, filled by CargaridFechadeCorte, is parsed later by CargarComentario,
    ''' CargarIdPlanEjecucion and GuardarRespuestaSeleccionada. That call therefore has to come
    ''' before any of them. The loaders take the first row of each query, so an empty result raises
    ''' an error instead of leaving a blank label.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request.Item("IdEmpresa")
            End If
            If Not IsNothing(Request.Item("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request.Item("IdEstudio")
            End If
            ' Parses the study id with CInt, so a label text that is not a number raises a
            ' conversion error before any other data loads.
            ObtenerNombresDeEstudioYEmpresa(CInt(Me.lblIdEstudio.Text))
            Dim header As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim listaParams As String
            ' Passes the page context on to the master's menu and breadcrumb. For example,
            ' idEmpresa=3, idUsuario=7 and idEstudio=12 give
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12".
            listaParams = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text
            header.CargarMenu("0404", 6, listaParams, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            header.RutaPagina(Request.Item("id"), listaParams)
            CargaridFechadeCorte()
            ' The menu id picks the follow-up type. 0404080102 gives stage 040405 and type CI,
            ' 0404080202 gives 040406 and PC, and 0404080302 gives 040407 and PS. Any other id
            ' leaves the stage and type labels unchanged and loads no scenario or site text.
            If Request.Item("id") = "0404080102" Then
                Me.lblEtapa.Text = "040405"
                Me.lblTipoSeguimiento.Text = "CI"
                CargarEscenariodeRiesgo()
                Me.lblMotivosIncumplimiento.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "seleccionMotivosIncumplimientoSeguimiento")))
            ElseIf Request.Item("id") = "0404080202" Then
                Me.lblEtapa.Text = "040406"
                Me.lblTipoSeguimiento.Text = "PC"
                CargarSitioPrueba()
                Me.lblMotivosIncumplimiento.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "seleccionMotivosIncumplimientoSeguimientoPC")))
            ElseIf Request.Item("id") = "0404080302" Then
                Me.lblEtapa.Text = "040407"
                Me.lblTipoSeguimiento.Text = "PS"
                CargarSitioPrueba()
                Me.lblMotivosIncumplimiento.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "seleccionMotivosIncumplimientoSeguimientoPS")))
            End If
            CargarFechadeCorte()
            CargarFechadeCompromisoRecomendacion()
            CargarEstadoAtencionSeleccionado()
            CargarRecomendacion()
            validarPermisos()
            CargarComentario()
            ' Attention state 1 needs no reasons for non-compliance, so the grid is not loaded and
            ' the reason prompt and its asterisk are hidden. Every other state lists the reasons
            ' that can be selected.
            If (Request("idEstadoAtencion")) <> 1 Then
                cargarMotivosIncumplimiento()
            ElseIf Request("idEstadoAtencion") = 1 Then
                Me.lblSeleccioneMotivo.Visible = False
                Me.lblMotivoAsterisco.Visible = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Looks up the session user's profile for the company in the query string. If the user has no
    ''' profile row, they are sent to the no-permissions page. Company managers and team leaders can
    ''' view the page but cannot save.
    ''' </summary>
    Public Sub validarPermisos()
        Dim ds As DataSet
        Dim usuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ds = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        ' Response.Redirect with a single argument ends the response, so the profile row below is
        ' never read when the table is empty.
        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row is checked. Because Or evaluates both comparisons, each
        ' comparison reads that row.
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            Me.btnAgregar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the study and company name labels from the first row that the stage-one service
    ''' returns for the study id.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim fabricaServicio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        ds = fabricaServicio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa

    End Sub
    ''' <summary>
    ''' Shows the recommendation description, taken from the first row of the lookup by
    ''' idRecomendacion, after a localized caption.
    ''' </summary>
    Private Sub CargarRecomendacion()
        Dim objDaoRecomendacion As New audDaoRecomendacionesHallazgos()
        Dim dtRecomendacionDetalle As DataSet
        dtRecomendacionDetalle = objDaoRecomendacion.ConsultarrecomendacionporidRecomendacion(Request("idRecomendacion"))
        Me.lblRecomendacion.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblRecomendacion"))) & ": " & dtRecomendacionDetalle.Tables(0).Rows(0)("descripcion")
    End Sub
    ''' <summary>
    ''' Used only for CI follow-ups. It shows the risk scenario from the idEscenario query value in
    ''' the label that PC and PS follow-ups use for the test site.
    ''' </summary>
    Private Sub CargarEscenariodeRiesgo()
        Dim objDaoEscenario As New DaoEscenario()
        Dim dtEscenariodeRiego As DataSet
        dtEscenariodeRiego = objDaoEscenario.ConsultarEscenarioPoridEscenario(CInt(Request("idEscenario")))
        Me.lblEscenariodeRiesgooSitio.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "EscenarioRiesgo"))) & ": " & dtEscenariodeRiego.Tables(0).Rows(0)("detalleescenario")
    End Sub
    ''' <summary>
    ''' Queries sites by study and the stage held in lblEtapa, with an empty third argument. Only
    ''' the first returned site's name is shown.
    ''' </summary>
    Private Sub CargarSitioPrueba()
        Dim objDaoSitio As New DaoSitio()
        Dim dtSitio As DataSet
        dtSitio = objDaoSitio.ConsultarSitio(CInt(Request("idEstudio")), (Me.lblEtapa.Text), "")
        Me.lblEscenariodeRiesgooSitio.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "SitioPrueba"))) & ": " & dtSitio.Tables(0).Rows(0)("nombreSitio")
    End Sub
    ''' <summary>
    ''' Makes the same maximum cut-off query, by study and stage code E, as CargaridFechadeCorte.
    ''' This method shows the date, while the other stores its id.
    ''' </summary>
    Private Sub CargarFechadeCorte()
        Dim objDaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DtsFechadeCorte As DataSet
        DtsFechadeCorte = objDaoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(CInt(Request("idEstudio")), Request("E"))
        Me.lblFechadeCorte.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "FechaCorte"))) & ": " & DtsFechadeCorte.Tables(0).Rows(0)("MaximaFechaCorte")
    End Sub
    ''' <summary>
    ''' Stores the id of the latest cut-off for the study and stage. The comment, the execution
    ''' lookup and the saved response are all tied to this cut-off.
    ''' </summary>
    Private Sub CargaridFechadeCorte()
        Dim objDaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DtsFechadeCorte As DataSet
        DtsFechadeCorte = objDaoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(CInt(Request("idEstudio")), Request("E"))
        Me.lblidFechaCorte.Text = CStr(DtsFechadeCorte.Tables(0).Rows(0)("idFechaCorte"))
    End Sub
    ''' <summary>
    ''' Shows the commitment date from the first row of the people assigned to put the
    ''' recommendation in place. The rows are filtered by study, recommendation, follow-up type and
    ''' responsibility type from the query string.
    ''' </summary>
    Private Sub CargarFechadeCompromisoRecomendacion()
        Dim objDaoPlanSeguimiento As New audDaoPlanSeguimiento()
        Dim dtEncargadosImplantarRecomendacion As DataSet
        dtEncargadosImplantarRecomendacion = objDaoPlanSeguimiento.ConsultarEncargadosImplantarRecomendacion(Request("idEstudio"), Request("idRecomendacion"), Request.Item("TipoSeguimiento"), Request("TipoResponsabilidad"))
        Me.lblFechaCompromiso.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblFechaCompromiso"))) & ": " & dtEncargadosImplantarRecomendacion.Tables(0).Rows(0)("fechaCompromiso")

    End Sub
    ''' <summary>
    ''' Shows the description of the attention state chosen for the recommendation, taken from the
    ''' first row matching idEstadoAtencion.
    ''' </summary>
    Private Sub CargarEstadoAtencionSeleccionado()
        Dim objDaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DtsRespuestaEstadoAtencion As DataSet
        DtsRespuestaEstadoAtencion = objDaoEjecucionSeguimiento.ConsultarRespuestaEstadoAtencion(Request("idEstadoAtencion"))
        Me.lblEstadoAtencion.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblEstadoRecomendación"))) & ": " & DtsRespuestaEstadoAtencion.Tables(0).Rows(0)("DescripcionEstado")
    End Sub
    ''' <summary>
    ''' Returns the follow-up execution id for this plan and cut-off as a string. "0" means no row
    ''' exists or the id is null. For example, no rows for plan 40 and cut-off 9 gives "0", and a
    ''' row with id 115 gives "115".
    ''' </summary>
    Private Function CargarIdPlanEjecucion() As String
        Dim objDaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DtsIdPlanEjecucion As DataSet
        DtsIdPlanEjecucion = objDaoEjecucionSeguimiento.ConsultarTablaEjecucionSeguimientoporIdPlanResponsables(CInt(Request("idPlan")), CInt(Me.lblidFechaCorte.Text))
        Dim idEjecucionSeguimiento As String
        idEjecucionSeguimiento = ""
        If DtsIdPlanEjecucion.Tables(0).Rows.Count > 0 Then
            If Not DtsIdPlanEjecucion.Tables(0).Rows(0)("idEjecucionSeguimiento") Is DBNull.Value Then
                idEjecucionSeguimiento = CStr(DtsIdPlanEjecucion.Tables(0).Rows(0)("idEjecucionSeguimiento"))
            Else
                idEjecucionSeguimiento = "0"
            End If
        ElseIf DtsIdPlanEjecucion.Tables(0).Rows.Count = 0 Then
            idEjecucionSeguimiento = "0"
        End If
        Return idEjecucionSeguimiento
    End Function
    ''' <summary>
    ''' Loads the auditor's saved comment for this plan and cut-off into the text box, or clears the
    ''' box when no execution row exists.
    ''' </summary>
    Private Sub CargarComentario()
        Dim Bsporsatisfaccion As String
        Dim ObjDAOEjecucionSeguimiento As New audDaoEjecucionSeguimiento()
        Dim dtComentario As DataSet
        dtComentario = ObjDAOEjecucionSeguimiento.ConsultarTablaEjecucionSeguimientoporIdPlanResponsables(CInt(Request("idPlan")), CInt(Me.lblidFechaCorte.Text))
        Bsporsatisfaccion = ""
        If dtComentario.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = CStr(dtComentario.Tables(0).Rows(0)("comentario"))
        Else
            txtopinionAuditor.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Lists the reasons for the stage and study, tied to the current execution id, so saved
    ''' selections come back marked. With no rows, only the "no reasons" label is shown; the grid's
    ''' visibility is left as it was.
    ''' </summary>
    Sub cargarMotivosIncumplimiento()
        Dim objDaoMotivosIncumplimiento As New audDaoMotivosIncumplimientoSeguimiento
        Dim DtsMotivosdeIncumplimiento As DataSet
        DtsMotivosdeIncumplimiento = objDaoMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudioSeleccionados(Request("E"), CInt(Request("idEstudio")), CargarIdPlanEjecucion())
        If DtsMotivosdeIncumplimiento.Tables(0).Rows.Count > 0 Then
            Me.gvListaMotivos.DataSource = DtsMotivosdeIncumplimiento.Tables(0)
            Me.gvListaMotivos.DataBind()
            Me.gvListaMotivos.Visible = True
            Me.lblNoMotivos.Visible = False
        Else
            Me.lblNoMotivos.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblNoMotivosIncumplimientoSeleccionables")))
            Me.lblNoMotivos.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' lblSeleccionMotivo holds the id of a saved selection, with "0" for none. Any other value
    ''' pre-checks the row so the user sees which reasons are already stored.
    ''' </summary>
    Protected Sub gvListaMotivos_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaMotivos.RowDataBound
        Dim ckhSeleccionMotivo As CheckBox
        Dim lblSeleccionMotivo As Label
        If e.Row.RowType = DataControlRowType.DataRow Then
            ckhSeleccionMotivo = DirectCast(e.Row.FindControl("chkSeleccionMotivo"), CheckBox)
            lblSeleccionMotivo = DirectCast(e.Row.FindControl("lblSeleccionMotivo"), Label)
            If lblSeleccionMotivo.Text <> "0" Then
                ckhSeleccionMotivo.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the response and then brings the stored reasons in line with the checkboxes.
    ''' Business-rule errors from any step are shown in the validation label instead of being
    ''' raised.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregar.Click

        Dim ckhSeleccionMotivo As CheckBox
        Dim objDaoMotivosIncumplimientoSeguimiento As audDaoMotivosIncumplimientoSeguimiento
        Dim objDsMotivosIncumplimientoSeguimiento As New DsMotivosIncumplimientoSeguimiento
        objDaoMotivosIncumplimientoSeguimiento = New audDaoMotivosIncumplimientoSeguimiento
        Dim contadormotivos As Integer = 0
        Dim idMotivo As Integer
        Dim lblSeleccionMotivo As Label
        Dim i As Integer

        Try
            If Request("idEstadoAtencion") <> 1 Then
                i = 0
                ' The first pass only counts checked rows. At least one reason is required before
                ' anything is written.
                For Each row As GridViewRow In gvListaMotivos.Rows
                    If row.RowType = DataControlRowType.DataRow Then
                        ckhSeleccionMotivo = DirectCast(row.FindControl("chkSeleccionMotivo"), CheckBox)
                        If ckhSeleccionMotivo.Checked Then
                            i = i + 1
                        End If
                    End If
                Next

                If i > 0 Then
                    ' The response is saved before the reasons. CargarIdPlanEjecucion is then
                    ' called for each row, so it reads the execution record for this plan and
                    ' cut-off as it is after the save.
                    GuardarRespuestaSeleccionada()
                    For Each row As GridViewRow In gvListaMotivos.Rows

                        If row.RowType = DataControlRowType.DataRow Then
                            ckhSeleccionMotivo = DirectCast(row.FindControl("chkSeleccionMotivo"), CheckBox)
                            lblSeleccionMotivo = DirectCast(row.FindControl("lblSeleccionMotivo"), Label)
                            ' The reason id is read from the text of the grid's second cell, so
                            ' the column order in the markup must keep it there.
                            idMotivo = CInt(row.Cells(1).Text)
                            ' Rows are collected if they are checked now or were saved before.
                            ' Rows that are neither need no change. contadormotivos is the index
                            ' of the row just added to the typed table.
                            If ckhSeleccionMotivo.Checked Or lblSeleccionMotivo.Text <> "0" Then
                                objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento.AddTblMotivosIncumplimientoRow(objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento.NewTblMotivosIncumplimientoRow())
                                objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento(contadormotivos).idMotivo = idMotivo
                                objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento(contadormotivos).idEjecucionSeguimiento = CInt(CargarIdPlanEjecucion())
                                objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento(contadormotivos).Seleccion = ckhSeleccionMotivo.Checked
                                If lblSeleccionMotivo.Text <> "0" Then
                                    objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento(contadormotivos).idMotivoSeleccionado = CInt(lblSeleccionMotivo.Text)
                                Else
                                    objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento(contadormotivos).idMotivoSeleccionado = 0
                                End If
                                contadormotivos = contadormotivos + 1
                            End If
                        End If

                    Next
                    ' Only differences are written. An unsaved, checked reason is added, and a
                    ' saved, unchecked reason is removed. For example, reason 8 checked with
                    ' selection 0 is added, reason 5 unchecked with selection 22 is removed, and a
                    ' reason that is checked and already saved is left alone.
                    For Each writer As DsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimientoRow In objDsMotivosIncumplimientoSeguimiento.TblMotivosIncumplimiento.Rows
                        If writer.idMotivoSeleccionado = 0 Then
                            If writer.Seleccion Then
                                objDaoMotivosIncumplimientoSeguimiento.AgregarMotivosdeincumplimientoSeleccionados(writer)
                            End If
                        Else
                            If Not writer.Seleccion Then
                                objDaoMotivosIncumplimientoSeguimiento.QitarMotivosdeincumplimientoSeleccionados(writer)
                            End If
                        End If
                    Next
                    Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
                    Me.lblExito.Visible = True
                    Me.lblNoMotivosseleccionados.Visible = False
                    ' Reloads the grid, cut-off id and comment so the saved selection ids feed the
                    ' next save's comparison.
                    cargarMotivosIncumplimiento()
                    CargaridFechadeCorte()
                    CargarComentario()
                Else
                    Me.lblNoMotivosseleccionados.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "rfvSeleccionMotivosIncumplimiento")))
                    Me.lblNoMotivosseleccionados.Visible = True
                    Me.lblExito.Visible = False
                End If

            ElseIf Request("idEstadoAtencion") = 1 Then
                ' For state 1, the response is saved and then every reason for the execution id in
                ' the lblIdEjecucion query value is removed, whatever the grid shows.
                GuardarRespuestaSeleccionada()
                EliminarMotivosdeIncumplimiento(CInt(Request("lblIdEjecucion")))
                Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
                Me.lblExito.Visible = True
                Me.lblNoMotivosseleccionados.Visible = False
                CargaridFechadeCorte()
                CargarComentario()
            End If
        Catch ex2 As ExceptionLogicaNegocio
            Me.lblNoMotivosseleccionados.Text = ex2.Message
            Me.lblNoMotivosseleccionados.Visible = True
            Me.lblExito.Visible = False
        End Try
    End Sub
    Public Sub EliminarMotivosdeIncumplimiento(ByVal idEjecucionSeguimiento As Integer)
        Dim objDaoMotivosIncumplimiento As New audDaoMotivosIncumplimientoSeguimiento
        objDaoMotivosIncumplimiento.QuitarMotivosdeincumplimientopoIdEjecucionSeguimiento(idEjecucionSeguimiento)
    End Sub
    ''' <summary>
    ''' Builds a one-row typed table holding the comment, plan, attention state and cut-off id, and
    ''' writes each row through the DAO. The loop makes one save per click.
    ''' </summary>
    Public Sub GuardarRespuestaSeleccionada()
        Dim objDaoRespuestasSeguimiento As New audDaoEjecucionSeguimiento
        Dim objDsRespuestasSeguimiento As New DsRespuestasSeguimiento
        Dim contRespuestas As Integer

        contRespuestas = 0
        objDsRespuestasSeguimiento.TblRespuestasSeguimiento.AddTblRespuestasSeguimientoRow(objDsRespuestasSeguimiento.TblRespuestasSeguimiento.NewTblRespuestasSeguimientoRow())
        objDsRespuestasSeguimiento.TblRespuestasSeguimiento(contRespuestas).comentario = Me.txtopinionAuditor.Text
        objDsRespuestasSeguimiento.TblRespuestasSeguimiento(contRespuestas).idPlanResponsablesSeguimiento = CInt(Request("IdPlan"))
        objDsRespuestasSeguimiento.TblRespuestasSeguimiento(contRespuestas).EstadoAtencion = CInt(Request("idEstadoAtencion"))
        objDsRespuestasSeguimiento.TblRespuestasSeguimiento(contRespuestas).idFechaCorte = CInt(Me.lblidFechaCorte.Text())

        contRespuestas = contRespuestas + 1
        Try

            For Each writer As DsRespuestasSeguimiento.TblRespuestasSeguimientoRow In objDsRespuestasSeguimiento.TblRespuestasSeguimiento.Rows
                objDaoRespuestasSeguimiento.GuardarRespuestaEstadoAtencion(writer)
            Next

        Catch ex2 As ExceptionLogicaNegocio
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Opens the reason maintenance list and passes on the study, company, user, menu id and stage
    ''' from the current query string.
    ''' </summary>
    Protected Sub btnMantenimientoMotivos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoMotivos.Click

        Response.Redirect("ListarMotivosInCumplimientoE8.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&E=" & Request("E"))
    End Sub
End Class
