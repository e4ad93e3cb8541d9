Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Core.Seguridad.Dao

''' <summary>
''' Web Forms page for one company and fiscal period, taken from the query string. The user picks an
''' audit type, moves risk factors between the eligible grid (gvListaFactoresRiesgo) and the chosen
''' grid (gvFactorRiesgoElegido), and enters a weight for each chosen factor. The weights must add
''' up to exactly 100. After each change the page rechecks the planning-step states and reloads the
''' master page menu.
''' </summary>
Public Class GenerarCuestionarios
    Inherits BasePage
    ''' <summary>
    ''' Company id. Private fields reset on every request, so Page_Load writes it into lblIdEmpresa
    ''' on first load and reads it back from that label on postbacks. The grid loaders and assign
    ''' handlers depend on it being restored before they run.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Set from the query string only after the first-load grid calls have already passed it.
    ''' LlenarFactoresdeRiesgoSeleccion replaces its argument with the dropdown value, so the value
    ''' held here never changes which factors are loaded.
    ''' </summary>
    Private idTipoAuditoria As Integer
    Private idUsuario As Integer
    Private idFactor As Integer
    ''' <summary>
    ''' Query string rebuilt before each menu reload. With IdEmpresa=5, PeriodoFiscal=7 and
    ''' idUsuario=3 it becomes
    ''' "?idEmpresa=5&amp;moduloplaneacion=1&amp;PeriodoFiscal=7&amp;idUsuario=3".
    ''' </summary>
    Private parametros As String
    ''' <summary>
    ''' Shared site-map DAO instance used to write planning-step states. ValidacionEstados declares
    ''' a local variable with the same name that hides this field inside that method.
    ''' </summary>
    Private daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia

    ''' <summary>
    ''' Nombre del metodo: Page_Load
    ''' Descripcion: carga inicial y valida si trae datos del proceso anual
    ''' por postback.
    ''' Parametros: sender y e
    ''' Variables Internas: idEmpresa, idTipoAuditoria, parametros
    ''' retorno: sin Retorno
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request, so errors only appear on the request that raised
        ' them.
        ucErroresLN.Visible = False
        btnMantenimientoFactoresRiesgo.Text = String.Format((GetGlobalResourceObject("Idioma", "lblMantenimientoFactoresRiesgo")))

        ' The menu, dropdown and grids are built only on the first request. Postbacks rely on view
        ' state and on the event handlers rebinding the grids themselves.
        If Not (IsPostBack) Then
            Dim Master As EncabezadoAudap = Page.Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            ' Loads the internal annual-planning menu with the same node codes and query string
            ' that the state updates below use. The breadcrumb path is then set from them.
            Master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            Master.RutaPagina("0402020102", parametros)
            ' Order matters here. CargarTipoAuditorias binds the dropdown first, so the grid
            ' loaders that follow read its first item as SelectedValue. Without IdEmpresa the
            ' dropdown stays empty and none of this runs.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = Request.Item("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                CargarTipoAuditorias()
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                LlenarFactoresdeRiesgo(drpTipoAuditoria.SelectedValue)
                LlenarFactoresdeRiesgoSeleccion(idTipoAuditoria)
                ' LlenarFactoresdeRiesgoSeleccion already sums the weights when the chosen grid
                ' has rows. Calling again here also covers the empty case, where the
                ' required-total message is hidden.
                SumaPonderacion()
            End If
            If Not IsNothing(Request.Item("IdTipoAuditoria")) Then
                idTipoAuditoria = Request.Item("IdTipoAuditoria")
            End If
            ' Persists the company id for postbacks. If IdEmpresa was missing, idEmpresa is still
            ' 0, so the label holds "0".
            lblIdEmpresa.Text = idEmpresa

            Dim estado As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
            ' Asks for risk factors of the selected audit type that have no answers. Any row sends
            ' the page back to step node 0402020102 with state "T" and reloads the menu so it
            ' shows that state.
            Dim t As Data.DataSet = estado.ConsultarFactordeRiesgosinRespuestasInternas(drpTipoAuditoria.SelectedValue)
            If t.Tables(0).Rows.Count > 0 Then
                lblfactoressinrespuesta.Text = String.Format((GetGlobalResourceObject("idioma", "lblFactoressinRespuesta")))
                lblfactoressinrespuesta.Visible = True
                daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020102")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                Master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            Else
                lblfactoressinrespuesta.Visible = False
            End If
        End If

        ' Restores the company id on postbacks, before the permission and state checks and before
        ' any handler reads the field.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        'Permisos para que solo lectura pueda visualizar pero no guardar ni asignar ni desasignar
        ValidarPermisosSoloLectura()
        ' Runs on every request, so the report button follows the current dropdown selection.
        ValidarDatosCompletosporPaso()
        ' Recomputes the step states on every request, including postbacks that changed nothing.
        ValidacionEstados()

    End Sub
    ''' <summary>
    ''' Enables the questionnaire report button only when the service returns at least one factor
    ''' for the selected audit type. The service also receives the work id, company and period from
    ''' the query string.
    ''' </summary>
    Public Sub ValidarDatosCompletosporPaso()
        Dim servicio As  _
          Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim tabla As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado
        ' idTrabajoauditoria comes straight from the query string, and no other part of this page
        ' sets it.
        tabla = servicio.ConsultarFactoresRiesgoPorTipoAuditoria(drpTipoAuditoria.SelectedValue, Request("idTrabajoauditoria"), Request("idEmpresa"), Request("periodoFiscal"))
        If tabla.TblFactorRiesgoProceso.Rows.Count > 0 Then
            btnReporteTiposAud.Enabled = True
        Else
            btnReporteTiposAud.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the unanswered factors of the selected audit type in drpfactoressinrta, with
    ''' btnRespuestas and a label. If there are none, all three are hidden. When factors exist, it
    ''' also marks the step state and reloads the menu, the same way Page_Load does.
    ''' </summary>
    Public Sub Validarfactoressinrespuesta()
        Dim TerminadoFormu As Integer = 0
        Dim estado As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim t As Data.DataSet = estado.ConsultarFactordeRiesgosinRespuestasInternas(drpTipoAuditoria.SelectedValue)
        If t.Tables(0).Rows.Count > 0 Then
            lblfactoressinrespuesta.Text = String.Format((GetGlobalResourceObject("idioma", "lblFactoressinRespuesta"))) & " "
            lblfactoressinrespuesta.Visible = True
            daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020102")
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Dim Master As EncabezadoAudap = Page.Master
            Master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            drpfactoressinrta.DataSource = t
            ' Both text and value are bound to idFactorRiesgo, so the list shows factor ids, not
            ' names.
            drpfactoressinrta.DataValueField = "idFactorRiesgo"
            drpfactoressinrta.DataTextField = "idFactorRiesgo"
            drpfactoressinrta.DataBind()
            drpfactoressinrta.Visible = True
            btnRespuestas.Visible = True
        Else
            lblfactoressinrespuesta.Visible = False
            drpfactoressinrta.Visible = False
            btnRespuestas.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sends the user to the no-permission page when there is no session or the user has no profile
    ''' for the company. Otherwise it disables the five editing buttons for three profiles, and also
    ''' when the period's internal plan is finished. Response.Redirect with a single argument ends
    ''' the response, so nothing after it runs.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        If datosSesion Is Nothing Then
            Response.Redirect("~/Public/SinPermisos.aspx")
            Return
        End If
        Dim permiso As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Only the first returned row's idPerfil is examined below.
        Dim dsPermiso As Data.DataSet = permiso.PerfilUsuario(datosSesion.IdUsuario, Request("idEmpresa"), 0)
        Dim estado As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        ' Reads the plan's finished flag up front. It is used only when the user has a profile.
        Dim t As Data.DataSet = estado.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        If dsPermiso.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        Else
            ' Gestor_de_empresa, Lider_del_equipo and Consultor can view the page but cannot save,
            ' assign or unassign.
            If dsPermiso.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPermiso.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
                Or dsPermiso.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
                btnGuardar.Enabled = False
                btnAsignarFactor.Enabled = False
                btnDesasignarFactor.Enabled = False
                btnAsignarFactoresTodos.Enabled = False
                btnDesasignarFactoresTodos.Enabled = False

            End If
            If t.Tables(0).Rows.Count > 0 Then
                ' Accepts the flag stored either as a number or as a boolean. In VB a boolean True
                ' compares as -1 against 1, so the second test is needed for the boolean case.
                If t.Tables(0).Rows(0).Item("terminado") = 1 Or t.Tables(0).Rows(0).Item("terminado") = True Then
                    btnGuardar.Enabled = False
                    btnAsignarFactor.Enabled = False
                    btnDesasignarFactor.Enabled = False
                    btnAsignarFactoresTodos.Enabled = False
                    btnDesasignarFactoresTodos.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the fiscal period's start and end as "start-end". The string from the query string is
    ''' converted implicitly to Integer, so a non-numeric value throws. A period with no rows fails
    ''' at Rows(0).
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As  _
     Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
       Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
       Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim Dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim t As Data.DataSet = Dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = t.Tables(0).Rows(0).Item("FechaInicio") & "-" & t.Tables(0).Rows(0).Item("FechaFin")

    End Sub

    ''' <summary>
    ''' Adds up the weights typed in the chosen grid, shows the sum and shows lblMensajeObliga
    ''' unless the sum is exactly 100. For example, 40+35+25 gives 100 and hides the message, while
    ''' 40+35 gives 75 and shows it. The first empty or non-numeric weight shows an error and
    ''' returns, leaving the sum box as it was.
    ''' </summary>
    Private Sub SumaPonderacion()
        Dim total As Integer
        Dim i As Integer = 0
        Dim Row As GridViewRow
        Dim txtPonderacion As TextBox
        Dim lblIdFactorRiesgo As Label
        Dim tablafactoressele As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria

        For Each Row In gvFactorRiesgoElegido.Rows
            ' Only data rows carry the label and textbox, so header and footer rows are skipped.
            If Row.RowType = DataControlRowType.DataRow Then
                lblIdFactorRiesgo = DirectCast(Row.FindControl("lblIdFactorRiesgo"), Label)
                txtPonderacion = DirectCast(Row.FindControl("txtPonderacion"), TextBox)
                Try
                    If txtPonderacion.Text <> "" Then
                        ' A new row is added, then filled through Item(i). This works only because
                        ' i advances exactly once per added row.
                        tablafactoressele.TblFactorRiesgoTipoAuditoria.AddTblFactorRiesgoTipoAuditoriaRow(tablafactoressele.TblFactorRiesgoTipoAuditoria.NewTblFactorRiesgoTipoAuditoriaRow)
                        If lblIdFactorRiesgo.Text <> "0" Then
                            tablafactoressele.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = (lblIdFactorRiesgo.Text)
                        Else
                            tablafactoressele.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = 0
                        End If
                        ' CInt throws on text such as "abc". The catch below turns that into a
                        ' displayed error.
                        tablafactoressele.TblFactorRiesgoTipoAuditoria.Item(i).ponderacionFactor = CInt(txtPonderacion.Text)
                        ' The textbox string is converted implicitly to a number for the addition.
                        total = total + txtPonderacion.Text
                    Else
                        Dim error2 As Com.Alvozo.LogicaNegocio.ErrorLogicaNegocio
                        Dim excepcionLN As New Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
                        error2 = New Com.Alvozo.LogicaNegocio.ErrorLogicaNegocio
                        error2.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPesoObligatorio"))
                        excepcionLN.agregarError(error2)

                        ucErroresLN.llenarErrores(excepcionLN)

                        ' Throwing here sends the empty-weight case into the same catch as
                        ' conversion errors, so both display and stop the same way.
                        Throw excepcionLN
                    End If
                Catch ex As Exception
                    ucErroresLN.llenarErrores(ex)
                    ucErroresLN.Visible = True
                    Return
                End Try
                i = i + 1
            End If
        Next

        ' With no chosen rows the sum box is not touched and the message stays hidden.
        If gvFactorRiesgoElegido.Rows.Count > 0 Then
            txtSumapondElegidos.Text = total

            ' True for any total other than exactly 100.
            If total > 100 Or total < 100 Then
                lblMensajeObliga.Visible = True
            Else
                lblMensajeObliga.Visible = False
            End If
        Else
            lblMensajeObliga.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the company name from the first record, or hides the label when no company matches the
    ''' id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim serviceEmpresa As  _
            Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        dsEmpresa = serviceEmpresa.CargarEmpresa(idEmpresa)
        If dsEmpresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the audit-type dropdown with the internal-planning types for the company and period,
    ''' using the list text and type id. The unanswered-factor check runs right after binding so it
    ''' uses the newly selected first type.
    ''' </summary>
    Protected Sub CargarTipoAuditorias()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
        Dim ds As Com.Alvozo.LogicaNegocio.DsTiposAuditoria
        ds = dao.ConsultarTipoAuditoriaPlaneacionInternas(Request("idEmpresa"), Request("periodoFiscal"))

        drpTipoAuditoria.DataSource = ds
        drpTipoAuditoria.DataTextField = ds.TipoAuditoria.listaTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = ds.TipoAuditoria.idTipoAuditoriaColumn.ColumnName

        drpTipoAuditoria.DataBind()
        Validarfactoressinrespuesta()
    End Sub

    ''' <summary>
    ''' Binds the eligible-factor grid for the dropdown's current selection, period and company, all
    ''' read inside the method. When nothing is eligible, it hides the grid and shows the
    ''' no-eligible message. The factor panel is made visible in both cases.
    ''' </summary>
    Private Sub LlenarFactoresdeRiesgo(ByVal idTipoAuditoria As Integer)
        Dim servicio As  _
           Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
        Dim ds As Com.Alvozo.LogicaNegocio.DsFactorRiesgo
        ds = dao.ConsultarFactoresRiesgoPortipoauditoriaClaseElegibles(drpTipoAuditoria.SelectedValue, Request("periodoFiscal"), Request("idEmpresa"))
        PanelContFactores.Visible = True
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaFactoresRiesgo.Visible = False
            lblNoElegibles.Text = (GetGlobalResourceObject("idioma", "lblNoSeleccionFactoresElegibles"))
            lblNoElegibles.Visible = True
        Else
            gvListaFactoresRiesgo.DataSource = ds
            gvListaFactoresRiesgo.DataBind()
            gvListaFactoresRiesgo.Visible = True
            lblNoElegibles.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Binds the chosen-factor grid for the selected audit type, the company field and the period.
    ''' When empty, it shows the no-selection message and hides the required-total message.
    ''' Otherwise it recalculates the weight sum from the freshly bound rows.
    ''' </summary>
    Private Sub LlenarFactoresdeRiesgoSeleccion(ByVal idTipoAuditoria As Integer)
        Dim servicio As  _
           Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        ' Whatever the caller passed is replaced here, so the dropdown alone decides the audit
        ' type.
        idTipoAuditoria = drpTipoAuditoria.SelectedValue

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
        Dim ds As Com.Alvozo.LogicaNegocio.DsFactorRiesgoProcesoAuditado
        ' Uses the idEmpresa field, so it gives correct results only after Page_Load has restored
        ' it from lblIdEmpresa.
        ds = dao.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(idTipoAuditoria, idEmpresa, Request("PeriodoFiscal"))
        PanelContFactores.Visible = True
        If ds.Tables(0).Rows.Count <= 0 Then
            gvFactorRiesgoElegido.Visible = False
            lblNoSeleccionados.Text = (GetGlobalResourceObject("idioma", "lblNoSeleccionFactoresseleccionados"))
            lblNoSeleccionados.Visible = True
            lblMensajeObliga.Visible = False
        Else
            gvFactorRiesgoElegido.DataSource = ds
            gvFactorRiesgoElegido.DataBind()
            gvFactorRiesgoElegido.Visible = True
            lblNoSeleccionados.Visible = False
            SumaPonderacion()
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per eligible factor with the selected audit type, company, period and the
    ''' weight shown in the grid. It saves them all through GuardarFactorRiesgoTipoAuditoria, then
    ''' rebinds both grids so the factors appear as chosen.
    ''' </summary>
    Protected Sub btnAsignarFactoresTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignarFactoresTodos.Click
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario

        lblNoSeleccion.Visible = False

        Dim ds As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria
        Dim i As Integer = 0
        Dim Row As GridViewRow
        Dim lblIdFactorRiesgo As Label
        Dim idFactorRiesgo As Integer

        For Each Row In gvListaFactoresRiesgo.Rows
            lblIdFactorRiesgo = DirectCast(Row.FindControl("lblIdFactorRiesgo"), Label)

            ' Company is read from the label, which Page_Load also uses to restore it on
            ' postbacks.
            idEmpresa = Me.lblIdEmpresa.Text
            idFactorRiesgo = lblIdFactorRiesgo.Text
            ds.TblFactorRiesgoTipoAuditoria.AddTblFactorRiesgoTipoAuditoriaRow(ds.TblFactorRiesgoTipoAuditoria.NewTblFactorRiesgoTipoAuditoriaRow)

            ds.TblFactorRiesgoTipoAuditoria.Item(i).idTipoAuditoria = drpTipoAuditoria.SelectedValue
            ds.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = idFactorRiesgo
            ds.TblFactorRiesgoTipoAuditoria.Item(i).idEmpresa = idEmpresa
            ' Cells(3) is the fourth column. Its trimmed text is converted implicitly when
            ' assigned to the typed weight column.
            ds.TblFactorRiesgoTipoAuditoria.Item(i).ponderacionFactor = Row.Cells(3).Text.Trim
            ds.TblFactorRiesgoTipoAuditoria.Item(i).AnnoFiscal = Request("PeriodoFiscal")
            i = i + 1

        Next
        Dim servicio As  _
           Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Try

            Dim audDaoFactorRiesgo As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
            servicio.GuardarFactorRiesgoTipoAuditoria(ds)
            ' This sum runs on the grid as it was before saving. The rebind after the Try
            ' recomputes it from the saved data.
            SumaPonderacion()
            lblExito.Visible = False
        Catch exe As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exe)
            Return
        End Try
        ' Runs only after a successful save, so both grids reflect the move.
        LlenarFactoresdeRiesgo(drpTipoAuditoria.SelectedValue)
        LlenarFactoresdeRiesgoSeleccion(idTipoAuditoria)

    End Sub

    ''' <summary>
    ''' Same as assigning all, but limited to rows whose chkSeleccionarFactorRiesgo is checked. If
    ''' none is checked, the service receives an empty table.
    ''' </summary>
    Protected Sub btnAsignarFactor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignarFactor.Click
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario

        lblNoSeleccion.Visible = False


        Dim ds As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria
        Dim i As Integer = 0
        Dim Row As GridViewRow
        Dim chk As CheckBox
        Dim lblIdFactorRiesgo As Label
        Dim idFactorRiesgo As Integer

        For Each Row In gvListaFactoresRiesgo.Rows
            chk = DirectCast(Row.FindControl("chkSeleccionarFactorRiesgo"), CheckBox)
            If chk.Checked Then
                lblIdFactorRiesgo = DirectCast(Row.FindControl("lblIdFactorRiesgo"), Label)

                idEmpresa = Me.lblIdEmpresa.Text
                idFactorRiesgo = lblIdFactorRiesgo.Text
                ds.TblFactorRiesgoTipoAuditoria.AddTblFactorRiesgoTipoAuditoriaRow(ds.TblFactorRiesgoTipoAuditoria.NewTblFactorRiesgoTipoAuditoriaRow)

                ds.TblFactorRiesgoTipoAuditoria.Item(i).idTipoAuditoria = drpTipoAuditoria.SelectedValue
                ds.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = idFactorRiesgo
                ds.TblFactorRiesgoTipoAuditoria.Item(i).idEmpresa = idEmpresa
                ds.TblFactorRiesgoTipoAuditoria.Item(i).ponderacionFactor = Row.Cells(3).Text.Trim
                ds.TblFactorRiesgoTipoAuditoria.Item(i).AnnoFiscal = Request("PeriodoFiscal")
                ' Always True here, since only checked rows reach this point.
                ds.TblFactorRiesgoTipoAuditoria.Item(i).seleccionado = chk.Checked
                i = i + 1
            End If

        Next
        Dim servicio As  _
           Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Try

            Dim audDaoFactorRiesgo As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
            servicio.GuardarFactorRiesgoTipoAuditoria(ds)
            lblExito.Visible = False

            SumaPonderacion()
        Catch exe As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exe)
            Return
        End Try

        LlenarFactoresdeRiesgo(drpTipoAuditoria.SelectedValue)
        LlenarFactoresdeRiesgoSeleccion(idTipoAuditoria)


    End Sub

    ''' <summary>
    ''' Collects the checked rows of the chosen grid, with the weight currently typed for each. It
    ''' removes them through EliminarFactorRiesgoTipoAuditoria, then rebinds both grids so the
    ''' factors return to the eligible list.
    ''' </summary>
    Protected Sub btnDesasignarFactor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesasignarFactor.Click
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario


        lblNoSeleccion.Visible = False


        Dim ds As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria
        Dim i As Integer = 0
        Dim Row As GridViewRow
        Dim chk As CheckBox
        Dim lblIdFactorRiesgo As Label
        Dim idFactorRiesgo As Integer

        For Each Row In gvFactorRiesgoElegido.Rows
            ' chkDesmarcarAmenaza is the removal checkbox in each chosen-factor row.
            chk = DirectCast(Row.FindControl("chkDesmarcarAmenaza"), CheckBox)
            If chk.Checked Then
                lblIdFactorRiesgo = DirectCast(Row.FindControl("lblIdFactorRiesgo"), Label)

                idEmpresa = Me.lblIdEmpresa.Text
                idFactorRiesgo = lblIdFactorRiesgo.Text
                ds.TblFactorRiesgoTipoAuditoria.AddTblFactorRiesgoTipoAuditoriaRow(ds.TblFactorRiesgoTipoAuditoria.NewTblFactorRiesgoTipoAuditoriaRow)

                ds.TblFactorRiesgoTipoAuditoria.Item(i).idTipoAuditoria = drpTipoAuditoria.SelectedValue
                ds.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = idFactorRiesgo
                ds.TblFactorRiesgoTipoAuditoria.Item(i).idEmpresa = idEmpresa
                ds.TblFactorRiesgoTipoAuditoria.Item(i).ponderacionFactor = DirectCast(Row.FindControl("txtPonderacion"), TextBox).Text
                ds.TblFactorRiesgoTipoAuditoria.Item(i).AnnoFiscal = Request("PeriodoFiscal")
                i = i + 1
            End If

        Next
        Dim servicio As  _
           Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim audDaoFactorRiesgo As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
        Try

            servicio.EliminarFactorRiesgoTipoAuditoria(ds)

            lblExito.Visible = False

            SumaPonderacion()

        Catch exe As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exe)
            Return
        End Try
        LlenarFactoresdeRiesgo(drpTipoAuditoria.SelectedValue)
        LlenarFactoresdeRiesgoSeleccion(idTipoAuditoria)
    End Sub

    ''' <summary>
    ''' Removes every chosen factor of the selected audit type, checked or not, sending each row's
    ''' typed weight along. Both grids are rebound after a successful delete.
    ''' </summary>
    Protected Sub btnDesasignarFactoresTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesasignarFactoresTodos.Click

        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario

        lblNoSeleccion.Visible = False

        Dim ds As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria
        Dim i As Integer = 0
        Dim Row As GridViewRow
        Dim lblIdFactorRiesgo As Label
        Dim idFactorRiesgo As Integer

        For Each Row In gvFactorRiesgoElegido.Rows
            lblIdFactorRiesgo = DirectCast(Row.FindControl("lblIdFactorRiesgo"), Label)

            idEmpresa = Me.lblIdEmpresa.Text
            idFactorRiesgo = lblIdFactorRiesgo.Text
            ds.TblFactorRiesgoTipoAuditoria.AddTblFactorRiesgoTipoAuditoriaRow(ds.TblFactorRiesgoTipoAuditoria.NewTblFactorRiesgoTipoAuditoriaRow)

            ds.TblFactorRiesgoTipoAuditoria.Item(i).idTipoAuditoria = drpTipoAuditoria.SelectedValue
            ds.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = idFactorRiesgo
            ds.TblFactorRiesgoTipoAuditoria.Item(i).idEmpresa = idEmpresa
            ds.TblFactorRiesgoTipoAuditoria.Item(i).ponderacionFactor = DirectCast(Row.FindControl("txtPonderacion"), TextBox).Text
            ds.TblFactorRiesgoTipoAuditoria.Item(i).AnnoFiscal = Request("PeriodoFiscal")
            i = i + 1

        Next
        Dim servicio As  _
           Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
             Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Try
            servicio.EliminarFactorRiesgoTipoAuditoria(ds)
            SumaPonderacion()

            lblExito.Visible = False

        Catch exe As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exe)
            Return
        End Try
        LlenarFactoresdeRiesgo(drpTipoAuditoria.SelectedValue)
        LlenarFactoresdeRiesgoSeleccion(idTipoAuditoria)

    End Sub

    ''' <summary>
    ''' Clears the description textbox when a removal checkbox changes. It has no Handles clause, so
    ''' it runs only if the markup attaches it.
    ''' </summary>
    Protected Sub chkDesmarcarAmenaza_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txtDescripcionFactorRiesgo.Text = ""
    End Sub

    ''' <summary>
    ''' An empty selection hides the factor panel. Otherwise both grids, the weight sum and the
    ''' unanswered-factor list are rebuilt for the new audit type.
    ''' </summary>
    Private Sub drpTipoAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        If drpTipoAuditoria.SelectedValue <> "" Then
            LlenarFactoresdeRiesgo(drpTipoAuditoria.SelectedValue)
            LlenarFactoresdeRiesgoSeleccion(idTipoAuditoria)
            SumaPonderacion()
            Validarfactoressinrespuesta()
        Else
            PanelContFactores.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Llamado a la pantalla para mantener los factores de riesgo
    ''' </summary>
    Protected Sub btnMantenimientoFactoresRiesgo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoFactoresRiesgo.Click
        If lblIdEmpresa.Text <> "" Then
            Response.Redirect("ListarFactoresRiesgo.aspx?IdEmpresa=" & idEmpresa _
                                                                    & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & _
                                                                    "&idTipoAuditoria=" & drpTipoAuditoria.SelectedValue _
                                                                    & "&idUsuario=" & Request("idUsuario"))

        Else
            Response.Redirect("ListarFactoresRiesgo.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Collects every chosen factor's weight, stopping at the first empty or non-numeric value, and
    ''' shows the total. When lblAsterisco is visible, the weights are saved only if they total
    ''' exactly 100. Otherwise they are saved whatever the total. After a save the step states are
    ''' recomputed.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim txtPonderacion As TextBox
        Dim lblIdFactorRiesgo As Label
        Dim ds As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria
        Dim i As Integer = 0
        Dim Total As Integer
        For Each Row As GridViewRow In gvFactorRiesgoElegido.Rows
            If Row.RowType = DataControlRowType.DataRow Then
                lblIdFactorRiesgo = DirectCast(Row.FindControl("lblIdFactorRiesgo"), Label)
                txtPonderacion = DirectCast(Row.FindControl("txtPonderacion"), TextBox)
                Try
                    If txtPonderacion.Text <> "" Then
                        ds.TblFactorRiesgoTipoAuditoria.AddTblFactorRiesgoTipoAuditoriaRow(ds.TblFactorRiesgoTipoAuditoria.NewTblFactorRiesgoTipoAuditoriaRow)
                        If lblIdFactorRiesgo.Text <> "0" Then
                            ds.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = (lblIdFactorRiesgo.Text)
                        Else
                            ds.TblFactorRiesgoTipoAuditoria.Item(i).idFactorRiesgo = 0
                        End If
                        ds.TblFactorRiesgoTipoAuditoria.Item(i).ponderacionFactor = CInt(txtPonderacion.Text)
                        ' Company and period come from the query string here, while the assign
                        ' handlers read the company from lblIdEmpresa.
                        ds.TblFactorRiesgoTipoAuditoria.Item(i).idEmpresa = Request("idEmpresa")
                        ds.TblFactorRiesgoTipoAuditoria.Item(i).AnnoFiscal = Request("periodoFiscal")
                        ds.TblFactorRiesgoTipoAuditoria.Item(i).idTipoAuditoria = drpTipoAuditoria.SelectedValue

                        ' The textbox string is converted implicitly to a number for the addition,
                        ' after CInt has already accepted it.
                        Total = Total + txtPonderacion.Text
                    Else
                        Dim error2 As Com.Alvozo.LogicaNegocio.ErrorLogicaNegocio
                        Dim excepcionLN As New Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
                        error2 = New Com.Alvozo.LogicaNegocio.ErrorLogicaNegocio

                        error2.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPesoObligatorio"))
                        excepcionLN.agregarError(error2)

                        ucErroresLN.llenarErrores(excepcionLN)
                        Throw excepcionLN
                    End If

                Catch ex As Exception
                    ucErroresLN.llenarErrores(ex)
                    ucErroresLN.Visible = True
                    Return
                End Try

                i = i + 1
            End If

        Next

        Dim servicio As  _
            Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)


        Try

            ' The total is shown even when the save below is then rejected.
            txtSumapondElegidos.Text = Total

            If Total > 100 Or Total < 100 Then
                lblMensajeObliga.Visible = True
            Else
                lblMensajeObliga.Visible = False
            End If

            ' lblAsterisco's visibility decides whether the exact-100 rule blocks saving. Its
            ' visibility is not changed anywhere in this class.
            If lblAsterisco.Visible Then
                If Total <> 100 Then

                    Dim error2 As Com.Alvozo.LogicaNegocio.ErrorLogicaNegocio
                    Dim excepcionLN As New Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
                    error2 = New Com.Alvozo.LogicaNegocio.ErrorLogicaNegocio

                    error2.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblSumPonderacionRtaNoValido"))
                    excepcionLN.agregarError(error2)

                    ucErroresLN.llenarErrores(excepcionLN)
                    ' Jumps to the catch below, which shows the error and leaves the save button
                    ' visible. Nothing is saved.
                    Throw excepcionLN
                Else
                    servicio.GuardarPonderacionFactor(ds)
                    ' Recomputing states after the save lets the step advance as soon as the new
                    ' weights reach 100.
                    ValidacionEstados()
                    SumaPonderacion()
                    lblExito.Visible = False
                    btnGuardar.Visible = True
                    ucErroresLN.Visible = False
                End If
            Else
                ' With no asterisk shown, a total of, for example, 80 is still saved. Only the
                ' warning label marks it.
                servicio.GuardarPonderacionFactor(ds)
                ValidacionEstados()
                lblExito.Visible = False
                btnGuardar.Visible = True
            End If


        Catch escepNego As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio

            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(escepNego)
            btnGuardar.Visible = True

        End Try
    End Sub

    ''' <summary>
    ''' For every audit type of the company and period, sums the saved weights of its chosen
    ''' factors. If any type's sum is not exactly 100, or the selected type has unanswered factors,
    ''' it marks node 0402020102 with "T". If neither is true and the highest finished step is below
    ''' the query's id, it marks node 0402020103 instead. Both branches reload the menu afterwards.
    ''' </summary>
    Public Sub ValidacionEstados()
        Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia
        Dim estados As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
        Dim acumulaPonderancion As Integer = 0
        Dim TerminadoFormuPonderacion As Integer = 0
        Dim ds As Com.Alvozo.LogicaNegocio.DsTiposAuditoria
        Dim x As Data.DataSet
        Dim Formulariododebe As Integer = 0
        ' Read before the loop. Row 0 must exist for the final comparison.
        Dim t As Data.DataSet = estados.ConsultarMaximopasoTerminadointernas(Request("periodoFiscal"), Request("idEmpresa"))

        ds = dao.ConsultarTipoAuditoriaPlaneacionInternas(Request("idEmpresa"), Request("periodoFiscal"))
        For Each row As Com.Alvozo.LogicaNegocio.DsTiposAuditoria.TipoAuditoriaRow In ds.TipoAuditoria
            Dim dao2 As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
            Dim tablafactoressele As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria
            tablafactoressele = dao2.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(row.idTipoAuditoria, Request("idEmpresa"), Request("periodoFiscal"))

            For Each row2 As Com.Alvozo.LogicaNegocio.DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In tablafactoressele.TblFactorRiesgoTipoAuditoria
                acumulaPonderancion = acumulaPonderancion + row2.ponderacionFactor
            Next
            ' For example, types with sums of 100 and 90 make the second one count.
            ' TerminadoFormuPonderacion is never reset, so every type after the first failing one
            ' is counted too. Only whether Formulariododebe is above zero is used.
            If acumulaPonderancion > 100 Or acumulaPonderancion < 100 Then
                TerminadoFormuPonderacion = TerminadoFormuPonderacion + 1
            End If
            If TerminadoFormuPonderacion > 0 Then
                Formulariododebe = Formulariododebe + 1
            End If

            ' Resets the sum so each audit type is judged on its own factors.
            acumulaPonderancion = 0
        Next

        ' The unanswered-factor check covers only the type selected in the dropdown, not every
        ' type in the loop.
        x = estados.ConsultarFactordeRiesgosinRespuestasInternas(drpTipoAuditoria.SelectedValue)
        If Formulariododebe > 0 Or x.Tables(0).Rows.Count > 0 Then
            daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020102")
            Dim MasterUPPER As EncabezadoAudap = Page.Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            MasterUPPER.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If
        ' The two branches cannot both run, because this one needs Formulariododebe = 0 and no
        ' unanswered rows.
        If Formulariododebe = 0 And t.Tables(0).Rows(0).Item("maximo") < Request("id") And x.Tables(0).Rows.Count = 0 Then

            daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020103")
            Dim Master As EncabezadoAudap = Page.Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Master.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If
    End Sub
    ''' <summary>
    ''' Opens the questionnaire view for the selected audit type, with the company, period and user
    ''' from the query string.
    ''' </summary>
    Protected Sub btnReporteTiposAud_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteTiposAud.Click
        Response.Redirect("VerCuestionario.aspx?idEmpresa=" & Request("idEmpresa") _
                                                            & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & _
                                                              "&idTipoAuditoria=" & drpTipoAuditoria.SelectedValue _
                                                            & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
