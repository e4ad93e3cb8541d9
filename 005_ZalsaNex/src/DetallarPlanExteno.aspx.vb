Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports EVVILIX.Web

''' <summary>
''' Web Forms page for viewing and editing one external audit candidate job within a fiscal period,
''' split into three tabs: the job's basic data and estimated times, other expenses, and assigned
''' auditors. On the first request Page_Load reads the company, job and period from the query
''' string, fills the labels, drop-downs and grids, and sets up the master page menu; on every
''' request it rebuilds the id fields from labels and then applies the read-only rules. Each save
''' handler copies the text boxes into a one-row typed dataset and passes it to the planning service
''' from LocalizadorServicios. Most handlers then call CargarTrabajoCandidato to rebind every grid,
''' while the basic-data save redirects back to this page with the returned job id. Selecting a grid
''' row puts its id into a text box, so the next save of that kind updates that row, and a blank id
''' makes the save send an empty or zero id.
''' </summary>
Public Class DetallarPlanExteno : Inherits BasePage
    ''' <summary>
    ''' Page instance fields are rebuilt on every request, so these ids are set again from labels
    ''' and the query string at the end of Page_Load.
    ''' </summary>
    Dim idEmpresaAuditada As Integer
    Dim idEmpresaAuditora As Integer
    Dim idTrabajoAudCandidato As Integer
    Dim parametros As String
    ''' <summary>
    ''' The only member that keeps its value outside a single request, taken from
    ''' SiteMapDao.ObtenerInstancia.
    ''' </summary>
    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia

    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick

        ' Each menu item's Value is the index of the view it shows, so item "1" activates the
        ' second view of MultiView1.
        Me.MultiView1.ActiveViewIndex = Integer.Parse(e.Item.Value)
        Dim i As Integer

        ' The clicked tab is made unselectable and every other tab selectable again, so clicking
        ' the open tab does nothing and every other tab still switches views; the three inner
        ' branches set the same value, and e.Item.Value is a string that Visual Basic converts
        ' when comparing it with i.
        For i = 0 To MenuPestanas.Items.Count - 1
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then
                    Me.MenuPestanas.Items(i).Selectable = False

                End If
                If e.Item.Value = 1 Then
                    Me.MenuPestanas.Items(i).Selectable = False

                End If
                If e.Item.Value = 2 Then
                    Me.MenuPestanas.Items(i).Selectable = False

                End If

            Else
                Me.MenuPestanas.Items(i).Selectable = True

            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        ' Menu styling and the localized tab captions are set only on the first request; after
        ' that the menu control keeps them between postbacks. The asterisk marks the first and
        ' third tabs.
        If Not Page.IsPostBack Then
            'Boton seleccionado
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.Items(0).Text = String.Format(GetGlobalResourceObject("idioma", "lbltrabajoAuditoria")) + " *"
            MenuPestanas.Items(1).Text = String.Format(GetGlobalResourceObject("idioma", "lblOtrosGastos"))
            MenuPestanas.Items(2).Text = String.Format(GetGlobalResourceObject("idioma", "lblAsignaAuditor")) + " *"
        End If

        If Not Me.IsPostBack Then

            Dim MasterPage As EncabezadoAudap = Me.Master
            ' Query string shared with the master page menu and breadcrumb, carrying the company,
            ' the period and the user; the codes and the number 8 are passed to the master page
            ' unchanged.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            MasterPage.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            MasterPage.RutaPagina("0402010302", parametros)

            ' CargarNombreEmpresa puts the auditing company's id in lblIdEmpresaAuditora, and that
            ' label is then read back as an integer into idEmpresaAuditora; the audited company id
            ' comes from a separate query parameter, idEmpresaAuditada.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.idEmpresaAuditada = CInt(Request("IdEmpresa"))
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(Me.idEmpresaAuditada)
                CargarNombreEmpresa(CInt(lblIdEmpresaAuditora.Text))
                lblIdEmpresaAuditada.Text = Request("idEmpresaAuditada")
                idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
            End If

            ' Everything job-related loads only when a job id is in the query string, and the job
            ' loads before the drop-downs are bound.
            If Not IsNothing(Request("IdTrabajoAudCandidato")) Then
                Me.idTrabajoAudCandidato = CInt(Request("IdTrabajoAudCandidato"))
                lblIdTrabajoAudCandidato.Text = idTrabajoAudCandidato
                CargarTrabajoCandidato(idTrabajoAudCandidato)
                CargarCargos()
                CargarResponsabilidades()
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If
        End If
        ' Labels keep their text across postbacks, so the company ids are restored from them here
        ' on every request, for postback handlers that read the fields.
        If Not lblIdEmpresaAuditada.Text = "" Then
            Me.idEmpresaAuditada = CInt(lblIdEmpresaAuditada.Text)
        End If

        If Not lblIdEmpresaAuditora.Text = "" Then
            Me.idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If

        ' The job id is taken from the label, but only when the query string carries one;
        ' otherwise the field stays 0.
        If Not Request("IdTrabajoAudCandidato") = "" Then
            Me.idTrabajoAudCandidato = CInt(lblIdTrabajoAudCandidato.Text)
        End If

        ' Runs on postbacks as well, so the buttons it disables stay disabled after every round
        ' trip.
        ValidarPermisosSoloLectura()


    End Sub
    ''' <summary>
    ''' Disables the three save buttons when the user's profile for this company is
    ''' Gestor_de_empresa, Lider_del_equipo or Consultor, or when the plan for this period and
    ''' company is marked as finished; a user with no profile row for the company is redirected to
    ''' the no-permission page.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim DaoPerfilUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        Dim dtsPerfil As DataSet = DaoPerfilUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        Dim DaoEstadosplaneacion As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion()
        Dim dtsEstados As DataSet = DaoEstadosplaneacion.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        If dtsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row is checked, so the user's first profile for this company
        ' decides the access.
        If dtsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dtsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dtsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnCalcularSemReq.Enabled = False
            btnGuardarAud.Enabled = False
            btnGuardarOtros.Enabled = False
        End If
        If dtsEstados.Tables(0).Rows.Count > 0 Then
            ' The terminado column is accepted as either a number 1 or a Boolean True.
            If dtsEstados.Tables(0).Rows(0)("terminado") = 1 Or dtsEstados.Tables(0).Rows(0)("terminado") = True Then
                btnCalcularSemReq.Enabled = False
                btnGuardarAud.Enabled = False
                btnGuardarOtros.Enabled = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Shows the fiscal period as the first row's start and end joined by a dash, for example
    ''' FechaInicio and FechaFin of the given year giving "start-end".
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim Dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim DtsAnnoFiscal As DataSet = Dao.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = DtsAnnoFiscal.Tables(0).Rows(0)("FechaInicio") & "-" & DtsAnnoFiscal.Tables(0).Rows(0)("FechaFin")
    End Sub
    ''' <summary>
    ''' Binds the position drop-down, showing nombreCargo and posting idCargo; the auditor form
    ''' reads and selects by that value.
    ''' </summary>
    Protected Sub CargarCargos()
        Dim daoPlan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim Dts As DsCargoProceso.TblCargoProcesoDataTable = daoPlan.ConsultarCargoProceso
        drpCargo.DataSource = Dts
        drpCargo.DataTextField = Dts.nombreCargoColumn.ColumnName
        drpCargo.DataValueField = Dts.idCargoColumn.ColumnName
        drpCargo.DataBind()
    End Sub
    ''' <summary>
    ''' Binds the responsibility drop-down, showing nombreResponsabilidad and posting
    ''' idResponsabilidad.
    ''' </summary>
    Protected Sub CargarResponsabilidades()

        Dim DaoPlan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim Dts As DsResponsabilidad.TblResponsabilidadDataTable = DaoPlan.ConsultarResponsabilidades
        drpResponsabilidad.DataSource = Dts
        drpResponsabilidad.DataTextField = Dts.nombreResponsabilidadColumn.ColumnName
        drpResponsabilidad.DataValueField = Dts.idResponsabilidadColumn.ColumnName
        drpResponsabilidad.DataBind()

    End Sub

    ''' <summary>
    ''' Shows the company name and returns the auditing company id as text: the company's own
    ''' idEmpresaAuditora when it has one, otherwise the id passed in. For example, company 7 with
    ''' auditor 3 returns "3" and shows the audited-company caption, while company 7 with no auditor
    ''' returns "7" and keeps the caption hidden.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim DtsEmpresa As DsEmpresa = servicio.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = DtsEmpresa.TblEmpresa(0).nombreEmpresa

        If DtsEmpresa.TblEmpresa(0).IsidEmpresaAuditoraNull Then
            lblIdEmpresaAuditora.Text = idEmpresa
        Else
            lblIdEmpresaAuditora.Text = DtsEmpresa.TblEmpresa(0).idEmpresaAuditora
            lblEmpresaAuditada.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEmpresaAuditada")) + ": " + DtsEmpresa.TblEmpresa(0).nombreEmpresa
            lblEmpresaAuditada.Visible = True
        End If

        Return lblIdEmpresaAuditora.Text

    End Function
    ''' <summary>
    ''' Reloads every part of the page for one job: the basic fields, the estimated-times grid, the
    ''' auditors grid and the other-expenses grid. Save, edit and paging handlers call it to refresh
    ''' the page after a change.
    ''' </summary>
    Private Sub CargarTrabajoCandidato(ByVal idTrabajoAudCandidato As Integer)

        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim Dts As DsTrabajoAudCandidato = servicio.ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajoAudCandidato)


        Me.txtTrabajo.Text = Dts.TblTrabajoAudCandidato(0).nombreTrabajo
        Me.txtAlcance.Text = Dts.TblTrabajoAudCandidato(0).alcance
        Me.txtCantAuditores.Text = Dts.TblTrabajoAudCandidato(0).cantidadAuditores
        Me.txtDiasFeriados.Text = Dts.TblTrabajoAudCandidato(0).diasFeriados
        Me.txtDurEstimada.Text = Dts.TblTrabajoAudCandidato(0).duracionEstimada
        ' Estimated duration is split 70% auditor, 10% manager and 20% supervisor, each rounded to
        ' two decimals; a duration of 45 gives 31.5, 4.5 and 9.
        Me.txtDurHorasAud.Text = Math.Round(Convert.ToDouble(Dts.TblTrabajoAudCandidato(0).duracionEstimada) * 0.7, 2)
        Me.txtDurHorasGerente.Text = Math.Round(Convert.ToDouble(Dts.TblTrabajoAudCandidato(0).duracionEstimada) * 0.1, 2)
        Me.txtFechaInicio.Text = WebCambios.ObtenerFechaComoCadenaSinHora(Dts.TblTrabajoAudCandidato(0).fechaInicio)
        Me.txtHorasLab.Text = Dts.TblTrabajoAudCandidato(0).horasDiariasLab
        Me.txtHorasResp.Text = Math.Round(Convert.ToDouble(Dts.TblTrabajoAudCandidato(0).duracionEstimada) * 0.2, 2)
        Me.txtSupervisor.Text = Dts.TblTrabajoAudCandidato(0).responsable
        Me.txtValorHora.Text = Dts.TblTrabajoAudCandidato(0).valorHora

        Me.lblSemanaReq.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSemanaReq")) + ": " & Dts.TblTrabajoAudCandidato(0).duracionSemana
        ' The grid is first bound to the basic job row and is bound again below to the estimated
        ' times only when that query returns rows.
        Me.gvTiemposEstimados.DataSource = Dts
        gvTiemposEstimados.DataBind()
        gvTiemposEstimados.Visible = True



        ' Estimated times are looked up only when the query string names a job and a job name was
        ' loaded.
        If Not Request("IdTrabajoAudCandidato") = "" Then
            If Me.txtTrabajo.Text <> "" Then
                Me.tblOtrosDatos.Visible = True
                Dim dtsTiempos As DsTrabajoAudCandidato = servicio.ConsultarTiemposEstimadosAuditoriaProgramadaexternas(idTrabajoAudCandidato, Request("periodoFiscal"), Request("idEmpresa"))
                ' Each row gets a text version of fechaFin without the time part, for the grid to
                ' display.
                For Each rw As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In dtsTiempos.TblTrabajoAudCandidato
                    rw.fechaFinS = WebCambios.ObtenerFechaComoCadenaSinHora(rw.fechaFin)

                Next

                If dtsTiempos.TblTrabajoAudCandidato.Count > 0 Then
                    gvTiemposEstimados.DataSource = dtsTiempos
                    gvTiemposEstimados.DataBind()
                    gvTiemposEstimados.Visible = True
                End If
            End If
        End If

        ' The second argument is 0 here, while gvResponsables_RowCommand passes a chosen row's id
        ' and reads the first result.
        Dim dtsReponsables As DsTrabajoAudCandidato = servicio.ConsultarResponsablesPorTrabajoCandidaoAud(idTrabajoAudCandidato, 0)
        If dtsReponsables.Tables(0).Rows.Count > 0 Then
            gvResponsables.DataSource = dtsReponsables
            gvResponsables.DataBind()
            gvResponsables.Visible = True
            lblAuditores.Visible = True


            ' After the grid is bound, the auditor edit fields are cleared and each drop-down is
            ' set to its second entry, so the form is ready for a new auditor.
            Me.txtDescripcionAuditoria.Text = ""
            Me.drpCargo.SelectedIndex = 1
            Me.drpResponsabilidad.SelectedIndex = 1
            Me.txtIdResponsable.Text = ""
        Else
            gvResponsables.Visible = False
            lblAuditores.Visible = True
        End If

        ' Same pattern for expenses: the grid is shown only when rows exist, and the expense entry
        ' fields are cleared when it is.
        Dim dtsotrosGastos As DsOtrosGastos = servicio.ConsultarGastosExternas(idTrabajoAudCandidato)
        If dtsotrosGastos.Tables(0).Rows.Count > 0 Then
            gvOtrosGastos.DataSource = dtsotrosGastos
            gvOtrosGastos.DataBind()
            gvOtrosGastos.Visible = True
            Me.txtDescripcionConsumo.Text = ""
            Me.txtPrecio.Text = ""
            Me.txtCantidad.Text = ""

        Else
            gvOtrosGastos.Visible = False
            lblAuditores.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Saves the basic job data and redirects back to this page with the returned id and
    ''' texto=Editar, so the page reloads through the first-request path of Page_Load.
    ''' </summary>
    Protected Sub btnCalcularSemReq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalcularSemReq.Click

        ' A missing start date is reported by building a business exception, filling the error
        ' control with it, then throwing and catching it at once; the only effect is that the
        ' error list appears, and Exit Sub stops before the date is parsed.
        If Me.txtFechaInicio.Text = "" Then
            Try
                Dim exception As New ExceptionLogicaNegocio()
                Dim err As New ErrorLogicaNegocio()

                err.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblFechaInicioObligatoria"))
                exception.agregarError(err)
                Me.ucErroresLN.llenarErrores(exception)
                Throw exception
            Catch ex As Exception
                Me.ucErroresLN.Visible = True
            End Try
            Exit Sub
        End If

        ' The service receives a typed dataset holding a single new row that carries the form
        ' values.
        Dim DtsTrabajoCandidato As New DsTrabajoAudCandidato()
        DtsTrabajoCandidato.TblTrabajoAudCandidato.AddTblTrabajoAudCandidatoRow(DtsTrabajoCandidato.TblTrabajoAudCandidato.NewTblTrabajoAudCandidatoRow())


        ' A blank job label sends id 0.
        If Me.lblIdTrabajoAudCandidato.Text <> "" Then
            DtsTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = CInt(Me.lblIdTrabajoAudCandidato.Text)
        Else
            DtsTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = 0
        End If

        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).nombreTrabajo = Me.txtTrabajo.Text
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).alcance = Me.txtAlcance.Text
        ' CInt, CDec and CDate convert the text boxes directly, so these fields must hold values
        ' in a format the current culture accepts.
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).cantidadAuditores = CInt(Me.txtCantAuditores.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).duracionEstimada = CDec(Me.txtDurEstimada.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).fechaInicio = CDate(Me.txtFechaInicio.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).horasDiariasLab = CDec(Me.txtHorasLab.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).valorHora = CDec(Me.txtValorHora.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).diasFeriados = CInt(Me.txtDiasFeriados.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).idEmpresaAuditada = CInt(Me.lblIdEmpresaAuditada.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).responsable = Me.txtSupervisor.Text
        ' The texto query value sent as Accion is "Editar" once the page has been reached through
        ' the redirect below.
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).Accion = Request("texto")

        ' Nothing is saved when the estimated duration is below the daily hours, for example an
        ' estimate of 6 with 8 daily hours; the warning label is shown instead.
        If DtsTrabajoCandidato.TblTrabajoAudCandidato(0).duracionEstimada < DtsTrabajoCandidato.TblTrabajoAudCandidato(0).horasDiariasLab Then
            Me.lblHoraslabmayordurest.Text = String.Format(GetGlobalResourceObject("idioma", "lblHoraslabmenorHorasestima"))
            Me.lblHoraslabmayordurest.Visible = True

        Else
            Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
            ' The service returns the job's id, which is put in the label and then into the
            ' redirect URL.
            Me.lblIdTrabajoAudCandidato.Text = servicio.GuardarDatosbasicosTrabajoCandidatoAud(DtsTrabajoCandidato, Request("periodoFiscal"), Request("idEmpresa"))
            Me.lblHoraslabmayordurest.Visible = False
            Response.Redirect("DetallarPlanExteno.aspx?IdEmpresaAuditada=" + CStr(Me.idEmpresaAuditada) + "&IdEmpresa=" + Request("IdEmpresa") + "&IdTrabajoAudCandidato=" + lblIdTrabajoAudCandidato.Text + "&texto=Editar" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            CargarTrabajoCandidato(CInt(Me.lblIdTrabajoAudCandidato.Text))

        End If


    End Sub

    ''' <summary>
    ''' Shows the calendar control so the user can pick the start date.
    ''' </summary>
    Protected Sub btnSeleccionarFechaInicio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarFechaInicio.Click
        Me.cdFechaInicio.Visible = True
        Me.btnSeleccionarFechaInicio.Focus()
    End Sub

    Protected Sub cdFechaInicio_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cdFechaInicio.SelectionChanged

        ' The picked date is converted to text with the default conversion and the calendar is
        ' hidden again.
        Me.txtFechaInicio.Text = Me.cdFechaInicio.SelectedDate
        cdFechaInicio.Visible = False
    End Sub

    ''' <summary>
    ''' Saves one auditor for the job in the query string from the name box and the two drop-downs,
    ''' then reloads the job so the auditors grid shows the change.
    ''' </summary>
    Protected Sub btnGuardarAud_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarAud.Click

        Dim Dts As New DsResponsablesTrabajo()
        Dts.TblResponsablesTrabajo.AddTblResponsablesTrabajoRow(Dts.TblResponsablesTrabajo.NewTblResponsablesTrabajoRow())
        ' txtIdResponsable holds the id of the auditor chosen in gvResponsables; when it is blank
        ' the id column is left unset.
        If Me.txtIdResponsable.Text <> "" Then
            Dts.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato = Me.txtIdResponsable.Text
        End If
        Dts.TblResponsablesTrabajo(0).idTrabajoAudCandidato = CInt(Request("IdTrabajoAudCandidato"))
        Dts.TblResponsablesTrabajo(0).nombreResponsable = Me.txtDescripcionAuditoria.Text
        Dts.TblResponsablesTrabajo(0).idCargo = Me.drpCargo.SelectedValue
        Dts.TblResponsablesTrabajo(0).idResponsabilidad = Me.drpResponsabilidad.SelectedValue
        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        servicio.GuardarAuditorPorTrabajoCandAuditoria(Dts)
        Me.lblAuditor.Visible = False
        Me.btnGuardarAud.Visible = True
        Me.btnCalcularSemReq.Visible = True
        CargarTrabajoCandidato(CInt(Me.lblIdTrabajoAudCandidato.Text))



    End Sub

    ''' <summary>
    ''' Saves the job with its hour split, using the query string job id or 0, shows the success
    ''' label and reloads the page data through CargarTrabajoCandidato. It uses the same start-date
    ''' check as btnCalcularSemReq_Click.
    ''' </summary>
    Protected Sub GuardarTrabajo()


        If Me.txtFechaInicio.Text = "" Then
            Try
                Dim exception As New ExceptionLogicaNegocio()
                Dim err As New ErrorLogicaNegocio()

                err.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblFechaInicioObligatoria"))
                exception.agregarError(err)
                Me.ucErroresLN.llenarErrores(exception)
                Throw exception

            Catch ex As Exception
                Me.ucErroresLN.Visible = True
            End Try
            Exit Sub
        End If

        Dim DtsTrabajoCandidato As New DsTrabajoAudCandidato()

        DtsTrabajoCandidato.TblTrabajoAudCandidato.AddTblTrabajoAudCandidatoRow(DtsTrabajoCandidato.TblTrabajoAudCandidato.NewTblTrabajoAudCandidatoRow())

        If Request("IdTrabajoAudCandidato") <> "" Then
            DtsTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = CInt(Request("IdTrabajoAudCandidato"))
        Else
            DtsTrabajoCandidato.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = 0
        End If

        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).nombreTrabajo = Me.txtTrabajo.Text
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).alcance = Me.txtAlcance.Text
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).cantidadAuditores = CInt(Me.txtCantAuditores.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).diasFeriados = CInt(Me.txtDiasFeriados.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).duracionEstimada = CDec(Me.txtDurEstimada.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).horasAuditor = CDec(Me.txtDurHorasAud.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).fechaInicio = CDate(Me.txtFechaInicio.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).horasDiariasLab = CDec(Me.txtHorasLab.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).horasSupervisor = CDec(Me.txtHorasResp.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).valorHora = CDec(Me.txtValorHora.Text)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).valorHora = CDec(Me.txtValorHora.Text)
        ' Other expenses and the supervisor name are saved as 0 and an empty string here.
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).otrosGastos = CDec(0)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).responsable = ""
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).valorHora = CDec(0)
        DtsTrabajoCandidato.TblTrabajoAudCandidato(0).idEmpresaAuditada = CInt(lblIdEmpresaAuditada.Text)

        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Me.lblIdTrabajoAudCandidato.Text = servicio.GuardarTrabajoCandidatoAud(DtsTrabajoCandidato, Request("idEmpresa"), Request("periodoFiscal"))
        Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
        Me.lblExito.Visible = True


        CargarTrabajoCandidato(CInt(Me.lblIdTrabajoAudCandidato.Text))

    End Sub

    ''' <summary>
    ''' Saves one other-expense row for the job in the query string; the description text box fills
    ''' both the name and the description of the expense.
    ''' </summary>
    Protected Sub btnGuardarOtros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarOtros.Click
        Dim Dts As New DsOtrosGastos()
        Dts.TblOtrosGastos.AddTblOtrosGastosRow(Dts.TblOtrosGastos.NewTblOtrosGastosRow())
        Dts.TblOtrosGastos(0).idTrabajoAuditoria = CInt(Request("IdTrabajoAudCandidato"))
        Dts.TblOtrosGastos(0).NombreConcepto = Me.txtDescripcionConsumo.Text
        Dts.TblOtrosGastos(0).descripcionConcepto = Me.txtDescripcionConsumo.Text
        Dts.TblOtrosGastos(0).costoUnitario = Me.txtPrecio.Text
        Dts.TblOtrosGastos(0).cantidad = Me.txtCantidad.Text

        ' TxtIdOtroGasto is filled by gvOtrosGastos_RowCommand when a row is chosen; when it is
        ' blank the concept id is sent as 0.
        If Me.TxtIdOtroGasto.Text = "" Then

            Dts.TblOtrosGastos(0).idConcepto = 0
        Else
            Dts.TblOtrosGastos(0).idConcepto = Me.TxtIdOtroGasto.Text
        End If


        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        servicio.GuardarOtrosGastosPorTrabajoCandAuditoria(Dts)

        ' The chosen expense id is cleared after saving, so the next save without picking a row
        ' sends concept id 0.
        Me.TxtIdOtroGasto.Text = ""
        Me.lblAuditor.Visible = True
        Me.btnGuardarAud.Visible = True
        Me.btnCalcularSemReq.Visible = True
        CargarTrabajoCandidato(CInt(Me.lblIdTrabajoAudCandidato.Text))

    End Sub

    ''' <summary>
    ''' Paging handlers fetch the data again, because a grid's DataSource does not last between
    ''' requests; they use the job id restored in Page_Load.
    ''' </summary>
    Protected Sub gvResponsables_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvResponsables.PageIndexChanging
        Dim dtsReponsables As DsTrabajoAudCandidato
        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        dtsReponsables = servicio.ConsultarResponsablesPorTrabajoCandidaoAud(Me.idTrabajoAudCandidato, 0)
        gvResponsables.PageIndex = e.NewPageIndex
        gvResponsables.DataSource = dtsReponsables
        gvResponsables.DataBind()


    End Sub

    ''' <summary>
    ''' Re-queries the job's other expenses and shows the requested page.
    ''' </summary>
    Protected Sub gvOtrosGastos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvOtrosGastos.PageIndexChanging
        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad

        Dim dtsotrosGastos As DsOtrosGastos = servicio.ConsultarGastosExternas(Me.idTrabajoAudCandidato)
        gvOtrosGastos.PageIndex = e.NewPageIndex
        gvOtrosGastos.DataSource = dtsotrosGastos
        gvOtrosGastos.DataBind()

    End Sub


    ''' <summary>
    ''' Re-queries the estimated times, builds the fechaFinS date text as CargarTrabajoCandidato
    ''' does, and shows the requested page.
    ''' </summary>
    Protected Sub gvTiemposEstimados_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvTiemposEstimados.PageIndexChanging
        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim dts As DsTrabajoAudCandidato = servicio.ConsultarTiemposEstimadosAuditoriaProgramadaexternas(Me.idTrabajoAudCandidato, Request("periodoFiscal"), Request("idEmpresa"))
        For Each rw As DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In dts.TblTrabajoAudCandidato
            rw.fechaFinS = WebCambios.ObtenerFechaComoCadenaSinHora(rw.fechaFin)
        Next
        gvTiemposEstimados.PageIndex = e.NewPageIndex
        gvTiemposEstimados.DataSource = dts
        gvTiemposEstimados.DataBind()

    End Sub


    Protected Sub gvResponsables_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvResponsables.RowCommand
        ' A GridView also raises RowCommand for its pager, and paging is handled in
        ' PageIndexChanging, so page commands are ignored here rather than treated as a row id.
        If e.CommandName = "Page" Then
            Exit Sub
        End If

        ' The row's CommandArgument is the auditor id; it is stored for btnGuardarAud_Click and
        ' used to fetch that auditor, and the first result fills the edit fields.
        Me.txtIdResponsable.Text = e.CommandArgument
        Dim servicio As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim dtsResponsables As DsTrabajoAudCandidato = servicio.ConsultarResponsablesPorTrabajoCandidaoAud(Me.idTrabajoAudCandidato, e.CommandArgument)

        Me.txtDescripcionAuditoria.Text = dtsResponsables.TblTrabajoAudCandidato(0).responsable
        Me.drpCargo.SelectedValue = dtsResponsables.TblTrabajoAudCandidato(0).idCargo
        Me.drpResponsabilidad.SelectedValue = dtsResponsables.TblTrabajoAudCandidato(0).idResponsabilidad

    End Sub

    Protected Sub gvOtrosGastos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvOtrosGastos.RowCommand
        If e.CommandName = "Page" Then
            Exit Sub
        End If
        ' The expenses are fetched again by the query string job id, and the row whose idConcepto
        ' matches the CommandArgument (compared as strings) is copied into the edit fields.
        Me.TxtIdOtroGasto.Text = e.CommandArgument
        Dim daoPlan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad
        Dim dtsOtrosGast As DsOtrosGastos = daoPlan.ConsultarGastosExternas(CInt(Request("IdTrabajoAudCandidato")))
        ' If no idConcepto matches, fila stays 0 and the first expense is loaded into the form.
        Dim fila As Integer = 0
        For j As Integer = 0 To dtsOtrosGast.TblOtrosGastos.Count - 1
            If CStr(dtsOtrosGast.TblOtrosGastos(j).idConcepto) = CStr(e.CommandArgument) Then
                fila = j
                Exit For
            End If
        Next

        Me.TxtIdOtroGasto.Text = dtsOtrosGast.TblOtrosGastos(fila).idConcepto
        Me.txtDescripcionConsumo.Text = dtsOtrosGast.TblOtrosGastos(fila).descripcionConcepto
        Me.txtPrecio.Text = dtsOtrosGast.TblOtrosGastos(fila).costoUnitario
        Me.txtCantidad.Text = dtsOtrosGast.TblOtrosGastos(fila).cantidad

    End Sub

End Class
