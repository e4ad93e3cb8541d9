Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Lets a user choose, per audit type, which audit works are selected in a company's internal
''' annual plan for one fiscal period, and shows each work's weight as a percentage of the total.
''' The company, fiscal period and user are read from the request on every call, and the company id
''' is also kept in a label so postback handlers can read it. Page_Load fills the audit-type list,
''' which in turn fills the grid, and then applies the read-only rules, refreshes the planning step
''' state and enables the report button. Saving compares each grid checkbox with the saved selection
''' id the row was bound with. It inserts new selections, deletes cleared ones that have no
''' candidate details, recomputes the step state and rebinds the grid.
''' </summary>
Public Class SeleccionTrabajo
    Inherits BasePage

    ''' <summary>
    ''' Instance fields start over on each request. Page_Load sets idEmpresa from the query string
    ''' on first load and from lblIdEmpresa on postbacks, so click handlers, which run after
    ''' Page_Load, get the right company.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim parametros As String
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on every request so errors from an earlier save do not stay on screen;
        ' btnGuardar_Click shows it again when it catches a business exception.
        ucErroresLN.Visible = False
        If (Not IsPostBack) Then

            ' ValidacionEstados builds the same query string before it reloads the menu, so the
            ' two must stay in step for menu links to carry company, period and user.
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            CType(Master, EncabezadoAudap).CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            CType(Master, EncabezadoAudap).RutaPagina("0402020301", parametros)
            ' Without IdEmpresa nothing is loaded, idEmpresa stays 0 and the label stores "0".
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                'Llena los combos
                CargarTipoAuditorias()

                'Carga el nombre de la empresa
                CargarNombreEmpresa(idEmpresa)

                ' Carga el periodo fiscal
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))


            End If
            ' Keeps the company id in the label's view state so it survives postbacks.
            lblIdEmpresa.Text = idEmpresa
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        ' These checks run on every request, so the save and report buttons reflect the current
        ' profile and plan state after each postback too.
        ValidarPermisosSoloLectura()
        ValidacionEstados()
        ValidarDatosCompletosporPaso()
    End Sub

    ''' <summary>
    ''' Enables the report button only when at least one selected work is reported for the company
    ''' and period. Page_Load runs before the save handler, so this reflects the state before that
    ''' save.
    ''' </summary>
    Public Sub ValidarDatosCompletosporPaso()
        Dim audDao As New audDaoTrabajoAuditoria
        Dim dsTrabajosMaterialidad As DataSet
        dsTrabajosMaterialidad = audDao.ReporteTrabajoSeleccionado(Request("idempresa"), Request("periodoFiscal"))
        If dsTrabajosMaterialidad.Tables(0).Rows.Count > 0 Then
            btnReporte.Enabled = True
        Else
            btnReporte.Enabled = False
        End If
    End Sub

    Public Sub ValidarPermisosSoloLectura()
        Dim daoUsuario As New DaoUsuario
        Dim dsPerfiles As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim audDao As New audDaoEstadosPlaneacion()
        Dim dsEstado As DataSet = audDao.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        ' Redirect(url) ends the response, so Rows(0) below is only read when a profile exists.
        If (dsPerfiles.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked: these three profiles get a read-only page with
        ' saving disabled.
        If (dsPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor) Then
            btnGuardar.Enabled = False
        End If

        If (dsEstado.Tables(0).Rows.Count > 0) Then
            ' terminado is compared with both 1 and True so a numeric or a boolean column works. A
            ' finished plan disables saving for any profile.
            If (dsEstado.Tables(0).Rows(0)("terminado") = 1 Or dsEstado.Tables(0).Rows(0)("terminado") = True) Then
                btnGuardar.Enabled = False
            End If
        End If
    End Sub

    'carga el periodo fiscal
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim audDao As New audDaoPlanAnualAuditoria
        'Aqui llama al servicio para obtener el anno fiscal enviando
        'como parametro la llave primaria
        Dim dsAnnoFiscal As DataSet = audDao.ConsultarAnnoFiscal(annoFiscal)
        ' Shows the first row's start and end joined by a hyphen, looked up by the fiscal period
        ' key from the request.
        lblPeriodoPlanAuditoria.Text = dsAnnoFiscal.Tables(0).Rows(0)("FechaInicio") & "-" & dsAnnoFiscal.Tables(0).Rows(0)("FechaFin")

    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim empresas As DsEmpresa = servicio.CargarEmpresa(idEmpresa)
        If (empresas.TblEmpresa.Count > 0) Then

            lblNombreEmpresa.Text = empresas.TblEmpresa(0).nombreEmpresa
        Else
            ' An unknown company hides the label instead of leaving it blank.
            lblNombreEmpresa.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the works of one audit type for the company and period, turns each row's total into a
    ''' whole-number share of all totals and binds them to the grid.
    ''' </summary>
    Private Sub LlenarTrabajosAuditoria(ByVal idTipoAuditoria As Integer)
        'Obtiene las categorias y los trabajos de auditoria
        Dim audDao As New audDaoHistoricoExpoARiesgosFactor
        Dim dsTrabajosAud As DsHistoricoPlan = audDao.SeleccionDeTrabajosporPrioridad(idTipoAuditoria, Request("periodoFiscal"), Request("idEmpresa"))


        For Each drTrabajos As DsHistoricoPlan.TblHistoricoPlanRow In dsTrabajosAud.TblHistoricoPlan

            ' The weight is built in two steps on the same column: first the sum of total over all
            ' rows, then total*100/sum rounded by Convert.ToInt32 (ties go to even). Compute sums
            ' only total, so overwriting ponderacion does not change later sums. Example: totals
            ' 1, 1, 1 give sum 3 and weights 33, 33, 33, so the shares need not add up to 100.
            drTrabajos.ponderacion = dsTrabajosAud.TblHistoricoPlan.Compute("sum(total)", "").ToString()
            drTrabajos.ponderacion = Convert.ToInt32((drTrabajos.total * 100) / drTrabajos.ponderacion)

        Next


        ' The panel is shown only for a real type (above 0) that has works; otherwise the resource
        ' message is shown. The grid is bound in both cases.
        If (idTipoAuditoria > 0 And dsTrabajosAud.Tables(0).Rows.Count > 0) Then
            Panel1.Visible = True
            lblNoRespondeTotalCuestionarios.Visible = False
        Else
            lblNoRespondeTotalCuestionarios.Text = String.Format(GetGlobalResourceObject("Idioma", "lblnoRespondeTotalCuestionarios"))
            lblNoRespondeTotalCuestionarios.Visible = True
            Panel1.Visible = False
        End If

        'Carga los datos en el gridview 
        gvListaCategoria.DataSource = dsTrabajosAud
        gvListaCategoria.DataBind()
        gvListaCategoria.Visible = True
    End Sub

    'Carga los tipos de auditoria
    Protected Sub CargarTipoAuditorias()
        Dim audDao As New audDaoTipoAuditoria
        Dim dsConsultaTipoAud As DsTiposAuditoria = audDao.ConsultarTipoAuditoriaPlaneacionInternas(Request("idEmpresa"), Request("periodoFiscal"))
        drpTipoAuditoria.DataSource = dsConsultaTipoAud
        drpTipoAuditoria.DataTextField = dsConsultaTipoAud.TipoAuditoria.NombreAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = dsConsultaTipoAud.TipoAuditoria.idTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataBind()
        ' An empty list passes 0, which LlenarTrabajosAuditoria treats as no selection and answers
        ' with the no-data message.
        LlenarTrabajosAuditoria(If(drpTipoAuditoria.SelectedValue = "", 0, drpTipoAuditoria.SelectedValue))
    End Sub


    'Boton de guardar trabajos de auditoria
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim itemTemplate As CheckBox
        ' indiceFilasTrabajos always equals the index of the row just appended, so it must advance
        ' only when a row is added.
        Dim indiceFilasTrabajos As Integer = 0
        Dim dsTrabajosAud As New DsTrabajosAuditoria

        Dim servicio As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        For Each row As GridViewRow In gvListaCategoria.Rows
            If row.RowType = DataControlRowType.DataRow Then
                itemTemplate = CType(row.FindControl("ChkSeleccionaTrabajo"), CheckBox)
                Dim idTrabajoAuditoria As Integer
                Dim idTrabajoSeleccionado As Label = CType(row.FindControl("lblIdTrabajos"), Label)
                ' A row is kept if it is checked now or was already saved (lblIdTrabajos not "0",
                ' set at bind time). Rows that were never saved and are still unchecked are
                ' skipped.
                If itemTemplate.Checked Or (idTrabajoSeleccionado.Text <> "0") = True Then

                    dsTrabajosAud.TblTrabajosAuditoria.AddTblTrabajosAuditoriaRow(dsTrabajosAud.TblTrabajosAuditoria.NewTblTrabajosAuditoriaRow())
                    ' trabajoSeleccionado holds the saved selection id, or 0 for a new one; the
                    ' loop below uses it to choose between insert and delete.
                    If (idTrabajoSeleccionado.Text <> "0") Then
                        dsTrabajosAud.TblTrabajosAuditoria(indiceFilasTrabajos).trabajoSeleccionado = idTrabajoSeleccionado.Text
                    Else
                        dsTrabajosAud.TblTrabajosAuditoria(indiceFilasTrabajos).trabajoSeleccionado = 0
                    End If


                    ' The work id is read from the first cell's text, so the grid's first column
                    ' must be the bound work id.
                    idTrabajoAuditoria = row.Cells(0).Text
                    dsTrabajosAud.TblTrabajosAuditoria(indiceFilasTrabajos).idTrabajoAuditoria = idTrabajoAuditoria
                    'Agrega los valores de id tipo aud, idempresa y si el trabajo esta seleccionado
                    dsTrabajosAud.TblTrabajosAuditoria(indiceFilasTrabajos).idTipoAuditoria = drpTipoAuditoria.SelectedValue
                    dsTrabajosAud.TblTrabajosAuditoria(indiceFilasTrabajos).idEmpresa = idEmpresa
                    dsTrabajosAud.TblTrabajosAuditoria(indiceFilasTrabajos).seleccionado = itemTemplate.Checked

                    indiceFilasTrabajos = indiceFilasTrabajos + 1
                End If
            End If

        Next

        Try
            Dim DaoTrabajoCand As New audDaoTrabajoCandidatoAud()
            Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia
            Dim DaoCandidato As New audDaoTrabajoCandidatoAud()

            'Comprueba el status de los trabajos Seleccionados
            For Each filasTrabajosAuditoria As DsTrabajosAuditoria.TblTrabajosAuditoriaRow In dsTrabajosAud.TblTrabajosAuditoria.Rows
                ' New and checked leads to an insert. Saved and checked stores nothing and only
                ' shows the success message. Saved and unchecked leads to a delete unless
                ' candidate details exist.
                If (filasTrabajosAuditoria.trabajoSeleccionado = 0) Then
                    If (filasTrabajosAuditoria.seleccionado = True) Then
                        DaoTrabajoCand.InsertarTrabajoAuditoriaSeleccionado(filasTrabajosAuditoria, Request("periodoFiscal"))
                        ' The step state is recomputed after each insert so the menu follows the
                        ' new selection.
                        ValidacionEstados()
                    End If
                Else
                    If (filasTrabajosAuditoria.seleccionado = True) Then
                        Dim DaoTrabajos As New audDaoTrabajoAuditoria()

                        lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                        lblExito.Visible = True
                        ValidacionEstados()
                    End If


                    If (filasTrabajosAuditoria.seleccionado = False) Then
                        'Comprueba que si exista esta restriccion
                        Dim DaoTrabajos As New audDaoTrabajoAuditoria()
                        Dim DaoTrabajosCandidato As New audDaoTrabajoCandidatoAud()

                        ' Reloads the saved selections for the company and period and handles only
                        ' the one whose work id matches this row.
                        Dim dsTrabajos As DsTrabajosAuditoria = DaoTrabajos.ConsultartrabajosSeleccionados(Request("idEmpresa"), Request("periodoFiscal"))
                        For Each dsTrabajo As DsTrabajosAuditoria.TblTrabajosAuditoriaRow In dsTrabajos.TblTrabajosAuditoria
                            If dsTrabajo.idTrabajoAuditoria <> filasTrabajosAuditoria.idTrabajoAuditoria Then Continue For
                            Dim contadorTrabajos As Integer = 0
                            Dim dsTrabajoAudCandidato As DsTrabajoAudCandidato = DaoTrabajosCandidato.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(dsTrabajo.idTrabajoAuditoria, Request("periodoFiscal"), Request("idEmpresa"))

                            ' A work that has candidate data is not unselected: the message is
                            ' shown and the row stays saved, so the rebind below shows it checked
                            ' again.
                            If (dsTrabajoAudCandidato.TblTrabajoAudCandidato.Count > 0) Then

                                lblRelacionDetalle.Text = String.Format(GetGlobalResourceObject("idioma", "lbltrabajoseleccionadocondetalle"))
                                lblRelacionDetalle.Visible = True
                            Else
                                ' Deletes by the current audit type, company, period and the saved
                                ' selection id.
                                servicio.EliminarTrabajosAuditoriaSeleccionados(drpTipoAuditoria.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"), filasTrabajosAuditoria.trabajoSeleccionado)
                                ValidacionEstados()

                                lblRelacionDetalle.Visible = False
                                lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                                lblExito.Visible = True
                            End If

                        Next


                    End If
                End If


            Next
            ' Rebinds so checkboxes and lblIdTrabajos match what is stored. Only
            ' ExceptionLogicaNegocio is caught; rows handled before the failure stay stored, and
            ' the rebind is skipped.
            LlenarTrabajosAuditoria(drpTipoAuditoria.SelectedValue)


        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Updates the planning step state from the selected works. When works exist and the highest
    ''' finished step is below the id in the request, step 0402020302 gets "T". When none exist,
    ''' step 0402020301 gets "T". Otherwise nothing is updated and the menu is not reloaded.
    ''' </summary>
    Public Sub ValidacionEstados()
        ''''''''Validar si ya no hay prendientes
        Dim dsEstado As DataSet
        Dim SiteMapDao As SiteMapDao = SiteMapDao.ObtenerInstancia
        Dim tpDao As New audDaoTrabajoAuditoria
        dsEstado = tpDao.ReporteTrabajoSeleccionado(Request("idEmpresa"), Request("periodoFiscal"))
        Dim audDao As New audDaoEstadosPlaneacion()
        Dim dsEstadofinal As DataSet = audDao.ConsultarMaximopasoTerminadointernas(Request("periodoFiscal"), Request("idEmpresa"))

        If (dsEstado.Tables(0).Rows.Count > 0 And dsEstadofinal.Tables(0).Rows(0)("maximo") < Request("id")) Then
            SiteMapDao.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020302")
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            ' The menu is reloaded after the update so it shows the new step state.
            CType(Master, EncabezadoAudap).CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        ElseIf (dsEstado.Tables(0).Rows.Count = 0) Then
            SiteMapDao.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020301")
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            CType(Master, EncabezadoAudap).CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If

    End Sub
    ''' <summary>
    ''' Rebinds the grid for the newly chosen type and clears the success text left by an earlier
    ''' save.
    ''' </summary>
    Private Sub drpTipoAuditoria_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpTipoAuditoria.TextChanged
        'Llena el gridview con los trabajos
        LlenarTrabajosAuditoria(drpTipoAuditoria.SelectedValue)
        lblExito.Text = ""
    End Sub

    Protected Sub gvListaCategoria_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCategoria.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim itemTemplate As CheckBox = CType(e.Row.FindControl("ChkSeleccionaTrabajo"), CheckBox)
            Dim idTrabajoSeleccionado As Label = CType(e.Row.FindControl("lblIdTrabajos"), Label)
            ' Pre-checks rows that already have a saved selection. btnGuardar_Click depends on
            ' this, because clearing one of these boxes is what triggers a deletion.
            If (idTrabajoSeleccionado.Text <> "0") = True Then
                itemTemplate.Checked = True
            End If
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The company comes from the idEmpresa field, which Page_Load restores before this handler
        ' runs; period and user are passed on from the request.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteTrabajosSeleccionados.aspx?IdEmpresa=" & idEmpresa & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
