Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Reportes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.Parametros
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Resources
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.Parametros
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
''' <summary>
''' Lets a user answer the internal risk-factor questionnaire for one audit work, company and fiscal
''' period, with those keys read from the query string. The first load fills the master-page menu,
''' the headers and the factor grid. A row's RESPONDER command swaps the grid for that factor's
''' answer list; btnVolverDos then posts the chosen answers, saves them and swaps back. Hidden
''' labels carry state between postbacks: lblIdEmpresa holds the company id, lblIdFactorRiesgo the
''' factor being answered, lblUnicaRespuesta the single/multiple answer mode and
''' lblPonderacionFactor its weight. Every request ends with a permission check that can disable
''' saving or redirect away.
''' </summary>
Public Class ResponderCuestionarioFactoresInterna
    Inherits ZalsaNex.BasePage

#Region "Atributos"
    ''' <summary>
    ''' Zero at the start of every request; Page_Load fills it from the query string on first load
    ''' and from lblIdEmpresa afterwards, so it is valid only once Page_Load has run.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Set only while handling the RESPONDER command; the save postback reads the factor id from
    ''' lblIdFactorRiesgo instead.
    ''' </summary>
    Private idFactorRiesgo As Integer
    ''' <summary>
    ''' Re-read from the IdTrabajoAuditoria query value on every load and again before querying
    ''' answers.
    ''' </summary>
    Private idTrabajoauditoria As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on each request so an error message shows only for the postback whose handler
        ' raised it.
        ucErroresLN.Visible = False
        If Not Page.IsPostBack Then
            Dim paginaMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' Query string of company, planning-module flag, period and user, reused as the link
            ' target for both the planning menu and the breadcrumb.
            Dim url As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")

            paginaMaster.CargarMenuPlaneacionAnualInternas("040202", 8, url, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
            paginaMaster.RutaPagina("0402020201", url)

            '--Carga Tipo de auditoria y nombre del trabajo
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ' Headers and the factor grid are loaded only when a company id is present in the
                ' query string.
                idEmpresa = Request.Item("IdEmpresa")
                ' CargarNombreEmpresa writes the company name and returns the id (from the
                ' database row when it has one), which becomes the label text.
                lblIdEmpresa.Text = CargarNombreEmpresa(idEmpresa)
                CargarNombreEmpresa(lblIdEmpresa.Text)
                Me.ConsultarFactoresDeCuestionario(idEmpresa)
                ' The label is reset to the query-string id so later postbacks restore idEmpresa
                ' from it, whatever the lookups above wrote.
                lblIdEmpresa.Text = idEmpresa
                idEmpresa = lblIdEmpresa.Text
                idTrabajoauditoria = Request.Item("IdTrabajoAuditoria")
                ' Runs after CargarNombreEmpresa, so its work title replaces the company-based
                ' lblProcesoAuditado text; it also relies on idEmpresa being set above.
                CargarNombreTrabajo(idTrabajoauditoria)
                Me.CargarperiodoAnnoFiscal(Request.Item("PeriodoFiscal"))
            End If
        End If
        ' Page fields do not survive postbacks, but the label text is kept in view state, so this
        ' restores the company id on every request.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        idTrabajoauditoria = Request.Item("IdTrabajoAuditoria")
        ' Runs on first load and postbacks alike, so the save button's enabled state is recomputed
        ' each time.
        ValidarPermisosSoloLectura()
    End Sub
    ''' <summary>
    ''' Users with no profile for the company are sent to the no-permissions page. Company managers
    ''' and team leaders, and everyone once the period's internal plan is marked finished, stay on
    ''' the page but cannot save because btnVolverDos is disabled. Only the first profile row
    ''' returned is checked.
    ''' </summary>
    Sub ValidarPermisosSoloLectura()

        Dim usuario As DaoUsuario = New DaoUsuario
        Dim dsPerfiles As DataSet = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request.Item("idEmpresa"), Nothing)
        Dim daoAudEstadosPlaneacion As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion
        Dim dsEstadosPlanAnual As DataSet = daoAudEstadosPlaneacion.ConsultarEstadoDeplanInterno(Request.Item("periodoFiscal"), Request.Item("idEmpresa"))
        If dsPerfiles.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with only a URL ends the response, so the row access below is
            ' reached only when at least one profile exists.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnVolverDos.Enabled = False
        End If
        If dsEstadosPlanAnual.Tables(0).Rows.Count > 0 Then
            ' Accepts the finished flag whether the column comes back as a number or a boolean.
            If dsEstadosPlanAnual.Tables(0).Rows(0).Item("terminado") = 1 Or dsEstadosPlanAnual.Tables(0).Rows(0).Item("terminado") = True Then
                btnVolverDos.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the fiscal period as start and end joined by a hyphen, taken from the first row the
    ''' year lookup returns.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim serviciosAnnoFiscal As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAnual As audDaoPlanAnualAuditoria = New audDaoPlanAnualAuditoria
        Dim dsPeriodo As DataSet = daoPlanAnual.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsPeriodo.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPeriodo.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    ''' <summary>
    ''' Returns Object since no return type is declared; the value is the id text left in
    ''' lblIdEmpresa. When the company row has an id, lblProcesoAuditado also gets the localized
    ''' work label followed by the company name.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
        If dsEmpresa.TblEmpresa(0).IsidEmpresaNull Then
            lblIdEmpresa.Text = idEmpresa
        Else
            lblIdEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).idEmpresa
            lblProcesoAuditado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblTrabajoAuditoria")) & ": " & dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
            lblProcesoAuditado.Visible = True
        End If
        Return lblIdEmpresa.Text
    End Function
    ''' <summary>
    ''' Binds the factors found for the work, audit type, company and period taken from the query
    ''' string; an empty result hides the grid instead of binding it.
    ''' </summary>
    Protected Sub ConsultarFactoresDeCuestionario(ByVal idTipoAuditoria As Integer)
        Dim servicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsFactores As DsFactorRiesgoProcesoAuditado = servicioPlaneacionAuditoria.ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(Request.Item("IdTrabajoAuditoria"), Request.Item("IdTipoAuditoria"), Request.Item("idEmpresa"), Request.Item("periodoFiscal"))
        If Not (dsFactores.TblFactorRiesgoProceso.Count = 0) Then
            gvListaFactores.DataSource = dsFactores
            gvListaFactores.DataBind()
        Else
            gvListaFactores.Visible = False
        End If
    End Sub
    'cargar tipo de auditoria
    Protected Function CargarTipoAuditorias(ByVal IdTipoauditoria As Integer)
        ' Returns the name of the first audit type found for the id; used to prefix the work
        ' title.
        Dim servicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsTipoAuditoria As DsTiposAuditoria = servicioPlaneacionAuditoria.ConsultarTiposAuditoria(IdTipoauditoria)
        Return dsTipoAuditoria.TipoAuditoria.Item(0).NombreAuditoria
    End Function
    ''' <summary>
    ''' Builds lblProcesoAuditado as "audit type name: work name", or shows the raw work id from the
    ''' query string when the work row has no id. Also reloads the company through the configuration
    ''' service using the idEmpresa field and rewrites lblNombreEmpresa.
    ''' </summary>
    Private Function CargarNombreTrabajo(ByVal idTrabajo As Integer)
        Dim ServConfiguracion As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim DsTrabajo As DsTrabajosAuditoria = ServConfiguracion.CargarProceso(idTrabajo)
        Dim dsEmpresa As DsEmpresa = ServConfiguracion.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
        If DsTrabajo.TblTrabajosAuditoria.Item(0).IsidTrabajoAuditoriaNull Then
            lblProcesoAuditado.Text = Request.Item("IdTrabajoAuditoria")
        Else
            lblProcesoAuditado.Text = CargarTipoAuditorias(Request.Item("IdTipoAuditoria")) & ": " & DsTrabajo.TblTrabajosAuditoria.Item(0).NombreTrabajoAuditoria
            lblProcesoAuditado.Visible = True
        End If
        Return lblProcesoAuditado.Text
    End Function
    Protected Sub gvListaFactores_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaFactores.RowDataBound
        ' Header and footer rows are skipped; only data rows carry the two labels.
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim lblSi As Label = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblRespondido As Label = CType(e.Row.FindControl("lblRespondido"), Label)

            ' lblSi holds the bound flag as text, so it is compared with "True"; anything else,
            ' including empty text, shows the localized No.
            If lblSi.Text = Boolean.TrueString Then
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub

    Protected Sub gvListaFactores_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFactores.RowCommand
        Try
            If e.CommandName = "RESPONDER" Then
                ' CommandArgument carries the factor id; it is copied into lblIdFactorRiesgo
                ' because the field is lost before the save postback.
                idFactorRiesgo = e.CommandArgument
                lblIdFactorRiesgo.Text = idFactorRiesgo
                Dim serviciosFactores As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
                Dim dsFactor As DsFactorRiesgo = serviciosFactores.ConsultarFactorRiesgoPorId(idFactorRiesgo)
                lblFactor.Text = GetGlobalResourceObject("Idioma", "lblFactor") & ": " & dsFactor.TblFactorRiesgo.Item(0).idFactorRiesgo & "-" & dsFactor.TblFactorRiesgo.Item(0).descripcionFactor
                ' Stored as text; GenerarGuiaRespuestasPorFactor and btnVolverDos_Click pick
                ' single or multiple answer mode by comparing it with "True" and "False", so it
                ' must be set before the answer grid is built.
                lblUnicaRespuesta.Text = dsFactor.TblFactorRiesgo.Item(0).unicaRespuesta
                lblPonderacionFactor.Text = dsFactor.TblFactorRiesgo.Item(0).ponderacionFactor
                GenerarGuiaRespuestasPorFactor(idFactorRiesgo)
            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are caught and shown in the error control; other
            ' exceptions propagate.
            ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Switches from the factor list to the answer view and binds the answers for the factor in the
    ''' current work, company, period and audit type.
    ''' </summary>
    Private Sub GenerarGuiaRespuestasPorFactor(ByVal idFactorRiesgo As Integer)
        tblListaFactores.Visible = False
        btnVolverDos.Visible = True
        tblRespuestas.Visible = True
        Dim serviciosRptasFactores As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        idTrabajoauditoria = Request.Item("IdTrabajoAuditoria")
        Dim dsRptaFactor As DsRespuestaFactorInterna = serviciosRptasFactores.ConsultarRespuestaFactorRiesgoAndProceso(idFactorRiesgo, idTrabajoauditoria, idEmpresa, Request.Item("PeriodoFiscal"), Request.Item("idTipoauditoria"))

        For Each tblrow As DsRespuestaFactorInterna.TblRespuestaFactorRow In dsRptaFactor.TblRespuestaFactor
            ' Rows with a null selection are left unmarked; when several rows are selected,
            ' lblIdRespuestaFactor keeps the id of the last one.
            If Not tblrow.IsseleccionNull Then
                If tblrow.seleccion Then
                    tblrow.seleccionada = "checked"
                    lblIdRespuestaFactor.Text = tblrow.idRespuestaFactor
                End If
            End If
        Next
        gvRespuestasFactor.DataSource = dsRptaFactor
        ' Column 0 serves single-answer factors and column 1 multi-answer ones, matching the
        ' rbtRespuesta and chkRespuesta fields the save handler reads. If the flag is neither
        ' text, column visibility stays as it was.
        If lblUnicaRespuesta.Text = "True" Then
            gvRespuestasFactor.Columns(0).Visible = True
            gvRespuestasFactor.Columns(1).Visible = False
        ElseIf lblUnicaRespuesta.Text = "False" Then
            gvRespuestasFactor.Columns(0).Visible = False
            gvRespuestasFactor.Columns(1).Visible = True
        End If

        gvRespuestasFactor.DataBind()
    End Sub

    ''' <summary>
    ''' Saves the posted answers for the factor in lblIdFactorRiesgo as rows of a new
    ''' DsFactorRiesgoProcesoAuditado, then returns to the refreshed factor list.
    ''' </summary>
    Protected Sub btnVolverDos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolverDos.Click
        Dim dsFactorRiesgoProceso As New DsFactorRiesgoProcesoAuditado
        Dim indice As Integer = 0
        ' Read from the raw form because the answer inputs are posted by name; a missing field
        ' gives Nothing, which VB compares equal to "".
        Dim idRespuestaFactor As String = Request.Form("rbtRespuesta")
        Dim chkRespuesta As String = Request.Form("chkRespuesta")
        Dim lblGvIdFactorRiesgo As Label
        Try
            If lblUnicaRespuesta.Text = "True" Then
                dsFactorRiesgoProceso.TblFactorRiesgoProceso.AddTblFactorRiesgoProcesoRow(dsFactorRiesgoProceso.TblFactorRiesgoProceso.NewTblFactorRiesgoProcesoRow)
                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(0).idProceso = Request.Item("IdTrabajoAuditoria")
                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(0).idTipoAuditoria = Request.Item("idTipoAuditoria")
                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(0).idFactorRiesgo = lblIdFactorRiesgo.Text
                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(0).ponderacionFactor = lblPonderacionFactor.Text
                ' With no option chosen, the single-answer row is still saved with answer id 0.
                If idRespuestaFactor <> "" Then
                    dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(0).idRespuestaFactor = idRespuestaFactor
                Else
                    dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(0).idRespuestaFactor = 0
                End If

                ' Only the first data row is used, and it sets idFactorRiesgoProceso from
                ' lblIdFactorRiesgo; with no data rows that column stays unset.
                For Each row As GridViewRow In gvRespuestasFactor.Rows
                    If (row.RowType = DataControlRowType.DataRow) Then
                        lblGvIdFactorRiesgo = CType(row.FindControl("lblIdFactorRiesgo"), Label)
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idFactorRiesgoProceso = lblIdFactorRiesgo.Text
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idProceso = Request.Item("IdTrabajoAuditoria")
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idTipoAuditoria = Request.Item("idTipoAuditoria")
                        Exit For
                    End If
                Next
            ElseIf lblUnicaRespuesta.Text = "False" Then
                If chkRespuesta <> "" Then
                    ' The form collection joins same-named values with commas, so "12,15" yields
                    ' two rows at indice 0 and 1. Both carry the same work, audit type, factor and
                    ' weight, with answer ids 12 and 15.
                    Dim idRespuestas() As String = Split(chkRespuesta, ",")
                    For Each id As String In idRespuestas
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.AddTblFactorRiesgoProcesoRow(dsFactorRiesgoProceso.TblFactorRiesgoProceso.NewTblFactorRiesgoProcesoRow)
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idProceso = Request.Item("IdTrabajoAuditoria")
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idTipoAuditoria = Request.Item("idTipoAuditoria")
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idFactorRiesgo = lblIdFactorRiesgo.Text
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).ponderacionFactor = lblPonderacionFactor.Text
                        dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idRespuestaFactor = id.ToString
                        For Each row As GridViewRow In gvRespuestasFactor.Rows
                            If (row.RowType = DataControlRowType.DataRow) Then
                                lblGvIdFactorRiesgo = CType(row.FindControl("lblIdFactorRiesgoEntidad"), Label)
                                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idFactorRiesgoProceso = lblIdFactorRiesgo.Text
                                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idProceso = Request.Item("IdTrabajoAuditoria")
                                dsFactorRiesgoProceso.TblFactorRiesgoProceso.Item(indice).idTipoAuditoria = Request.Item("idTipoAuditoria")
                                Exit For
                            End If
                        Next
                        ' indice tracks the row just added, since rows are appended in order to a
                        ' table that starts empty.
                        indice += 1
                    Next
                Else
                    ' With no box checked nothing is saved and the answer view stays open.
                    Return
                End If
            End If

            Dim servicioFactorProceso As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            ' Work, period and company are passed alongside the rows, all from the query string.
            servicioFactorProceso.GuardarRespuestaCuestionarioFactorInternas(dsFactorRiesgoProceso, Request.Item("IdTrabajoAuditoria"), Request.Item("periodoFiscal"), Request.Item("idEmpresa"))

            tblListaFactores.Visible = True
            tblRespuestas.Visible = False
            btnVolverDos.Visible = False
            ' Rebinds the factor grid so the list view shows each factor's answered state after
            ' the save.
            Me.ConsultarFactoresDeCuestionario(idEmpresa)
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            ' Keeps the save button visible so the user can retry after a business error.
            btnVolverDos.Visible = True
        End Try
    End Sub

End Class
