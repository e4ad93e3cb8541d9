Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports System.Data.SqlClient

''' <summary>
''' Page code behind that details one candidate work of an internal audit plan. It works from
''' query-string values for company, fiscal period, candidate work and user, and shows three tabs in
''' a MultiView: scope and duration, auditor assignment, and other expenses. On the first request,
''' Page_Load loads the header menu, the company, the work data, the responsibility and role lists
''' and the period label. On every request it copies the ids back from hidden labels into fields and
''' then applies the read-only rules. Each save handler builds a one-row typed dataset from the
''' form, stores it, and calls CargarTrabajoCandidato again so that the grids, entry boxes and
''' button states match what is stored. The grid command handlers use CommandArgument as the record
''' id, to fill the form for EDITAR or to delete for ELIMINAR.
''' </summary>
Public Class DetallarPlanInterno
    Inherits BasePage
    'Declaracion de variables generales.
    Private idEmpresaAuditada As Integer
    ''' <summary>
    ''' Auditing company id. Fields do not survive postbacks, so Page_Load restores this on every
    ''' request from lblIdEmpresaAuditora.
    ''' </summary>
    Private idEmpresaAuditora As Integer
    ''' <summary>
    ''' Candidate work id. It is restored from lblIdTrabajoAudCandidato only when the query string
    ''' carries IdTrabajoAudCandidato, and the paging and EDITAR handlers use it as their query key.
    ''' </summary>
    Private idTrabajoAudCandidato As Integer


    ''' <summary>
    ''' Método que se ejecuta despues de dar clic en un boton que le corresponda al menú de pestañas
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>
    ''' </history>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The item value doubles as the view index, so menu item values must be numeric and in the
        ' same order as the views in MultiView1.
        MultiView1.ActiveViewIndex = Integer.Parse(e.Item.Value)
        ' The clicked tab becomes non-selectable (only for values 0, 1 and 2) so it cannot be
        ' clicked again, and every other tab is made selectable again.
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

                If e.Item.Value = 2 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

            Else
                MenuPestanas.Items(i).Selectable = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Método que se ejecuta al cargar la pagina
    ''' Se utiliza para cargar el menu de pestañas
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>
    ''' </history>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on every request so an error list from an earlier postback does not linger; the
        ' handlers that detect an error show it again.
        ucErroresLN.Visible = False
        If Not Page.IsPostBack Then
            ' The selection border styles are set only once, because view state keeps them across
            ' postbacks.
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If

        If Not IsPostBack Then

            'Carga el menu de pestañas
            Dim EncabezadoMaster As EncabezadoAudap
            EncabezadoMaster = CType(Me.Master, EncabezadoAudap)
            Dim par As String
            ' This query string is built once and passed to both the menu loader and the page
            ' route, so the links they render keep the company, period and user.
            par = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            EncabezadoMaster.CargarMenuPlaneacionAnualInternas("040202", 8, par, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
            EncabezadoMaster.RutaPagina("0402020302", par)

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ' CargarNombreEmpresa fills the company name and returns the auditing company id
                ' as text, which then becomes idEmpresaAuditora.
                idEmpresaAuditada = CInt(Request.Item("IdEmpresa"))
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(idEmpresaAuditada)
                CargarNombreEmpresa(CInt(lblIdEmpresaAuditora.Text))
                ' The audited company id is kept in a label so that later postbacks can recover it
                ' in the block below.
                lblIdEmpresaAuditada.Text = CStr(idEmpresaAuditada)
                idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
            End If

            If Not IsNothing(Request.Item("IdTrabajoAudCandidato")) Then
                idTrabajoAudCandidato = CInt(Request.Item("IdTrabajoAudCandidato"))
                lblIdTrabajoAudCandidato.Text = CStr(idTrabajoAudCandidato)
                ' CargarTrabajoCandidato must run before CargarResponsabilidades, because it fills
                ' lblCantidadAuditoresInformativo; with that label empty the responsibility list
                ' would stay unbound.
                CargarTrabajoCandidato(idTrabajoAudCandidato)
                CargarResponsabilidades()

                ' Shows the fiscal year's start and end dates in the period label.
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))

            End If

            MenuPestanas.Items(0).Text = String.Format(GetGlobalResourceObject("idioma", "lblAlcanceDuracion")) + " *"
            MenuPestanas.Items(1).Text = String.Format(GetGlobalResourceObject("idioma", "lblAsignaAuditor")) + " *"
            MenuPestanas.Items(2).Text = String.Format(GetGlobalResourceObject("idioma", "lblOtrosGastos"))

        End If
        ' Runs on postbacks too: labels keep their text through view state, so this is how the
        ' fields get their values back after the first request.
        If lblIdEmpresaAuditada.Text <> "" Then
            idEmpresaAuditada = CInt(lblIdEmpresaAuditada.Text)
        End If

        If lblIdEmpresaAuditora.Text <> "" Then
            idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If

        ' The check uses the query string, but the value comes from the label, which the first
        ' request filled from that same query value.
        If Request.Item("IdTrabajoAudCandidato") <> "" Then
            idTrabajoAudCandidato = CInt(lblIdTrabajoAudCandidato.Text)
        End If
        ' Called last so the grids are already bound and their delete links exist to be hidden; it
        ' runs on every request because rebinding recreates the rows.
        ValidarPermisosSoloLectura()
    End Sub


    ''' <summary>
    '''Valida los permisos de la pantalla .Con este método se validan los permisos para hacer  modificaciones.Si es un usuariode tipo lectro.No podra modificar ni eliminar datos en la pantalla
    ''' </summary>
    ''' <remarks>''' <history>
    ''' 01/11/2012 Permisos de solo Lectura.
    ''' 01/11/2012 Validar el estado del plan interno
    ''' </history>
    Public Sub ValidarPermisosSoloLectura()
        Dim accesoDatosPerfil As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario As DataSet
        ' Looks up the profile of the session user for the company in the query string; the
        ' session must hold a Sesion object under WebCambios.DATOS_SESION.
        dsPerfilUsuario = accesoDatosPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

        Dim accesoDatos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        ' Reads whether the internal plan for this period and company is finished; it is used in
        ' the second check below.
        Dim ds As DataSet = accesoDatos.ConsultarEstadoDeplanInterno(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        ' A user with no profile for the company is sent away. Response.Redirect ends the
        ' response, so the checks below run only when a profile row exists.
        If (dsPerfilUsuario.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        Dim row As GridViewRow
        Dim row1 As GridViewRow
        Dim row2 As GridViewRow
        ' These three profiles make the page read-only: the save buttons are disabled and the
        ' delete links are hidden. This method only ever disables, and never turns anything back
        ' on.
        If dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            Me.btnCalcularSemReq.Enabled = False
            Me.btnGuardarAud.Enabled = False
            Me.btnGuardarOtros.Enabled = False
            ' Only data rows carry the lnkEliminar template control; header, footer and pager rows
            ' are skipped so FindControl does not return Nothing.
            For Each row In Me.gvOtrosGastos.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
            For Each row1 In Me.gvOtrosGastos.Rows
                If row1.RowType = DataControlRowType.DataRow Then
                    CType(row1.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
            ' The responsables grid gets the same treatment so no assigned auditor can be deleted.
            For Each row2 In Me.gvResponsables.Rows
                If row2.RowType = DataControlRowType.DataRow Then
                    CType(row2.FindControl("lnkEliminar"), LinkButton).Visible = False

                End If
            Next
        End If

        ' Applies to every profile: once the plan is marked finished, nothing on the page can be
        ' changed.
        If ds.Tables(0).Rows.Count > 0 Then
            ' Compares with both 1 and True so the check works whether the column arrives as a
            ' number or as a boolean.
            If ds.Tables(0).Rows(0)("terminado") = 1 Or ds.Tables(0).Rows(0)("terminado") = True Then
                Me.btnCalcularSemReq.Enabled = False
                Me.btnGuardarAud.Enabled = False
                Me.btnGuardarOtros.Enabled = False
                Dim rowO3 As GridViewRow
                Dim rowO4 As GridViewRow
                For Each rowO3 In Me.gvOtrosGastos.Rows
                    If rowO3.RowType = DataControlRowType.DataRow Then
                        CType(rowO3.FindControl("lnkEliminar"), LinkButton).Visible = False
                    End If
                Next
                For Each rowO4 In Me.gvResponsables.Rows
                    If rowO4.RowType = DataControlRowType.DataRow Then
                        CType(rowO4.FindControl("lnkEliminar"), LinkButton).Visible = False
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes FechaInicio and FechaFin of the fiscal year as "start-end" into the period label. The
    ''' query must return at least one row, or the index throws.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim accesoDatos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = accesoDatos.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")
    End Sub

    ''' <summary>
    '''Carga el combo de cargos de auditoria externa
    ''' </summary>
    ''' <param name="idNivel"> identificador del nivel</param>
    ''' <remarks>''' <history>''' </history>
    Protected Sub CargarCargos(ByVal idNivel As Integer)
        ' Fills the role list for one responsibility level. Rebinding replaces all items, so the
        ' selection falls back to the first role.
        Dim accesoDatos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
        Dim ds As DataSet = accesoDatos.ConsultarCargosAuditoresPlaneacionporNivel(CStr(idNivel))
        drpCargo.DataSource = ds
        drpCargo.DataTextField = "DescripcionCargoNivel"
        drpCargo.DataValueField = "idCargoNivel"
        drpCargo.DataBind()
    End Sub

    ''' <summary>
    ''' Cargar el combo Responsabilidades
    ''' </summary>
    ''' <remarks>''' <history>''' </history>
    Protected Sub CargarResponsabilidades()
        Dim accesoDatos As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
        ' Depends on lblCantidadAuditoresInformativo, which CargarTrabajoCandidato fills. When
        ' that label is empty, the list and the hours box are left as they were.
        If lblCantidadAuditoresInformativo.Text <> "" Then
            ' The levels offered depend on the work's auditor count, which is passed with an empty
            ' second filter.
            Dim ds As DataSet = accesoDatos.ConsultarNivelesAuditoresPlaneacion(CInt(lblCantidadAuditoresInformativo.Text), "")
            drpResponsabilidad.DataSource = ds

            drpResponsabilidad.DataTextField = "DescripcionNivel"

            drpResponsabilidad.DataValueField = "idNivel"

            drpResponsabilidad.DataBind()
            ' After binding, SelectedValue is the first level, so its roles are loaded, and the
            ' porcentajeTrabajo of the first role row becomes the default for txtHorasAsignadas.
            If ds.Tables(0).Rows.Count > 0 Then
                CargarCargos(CInt(drpResponsabilidad.SelectedValue))
                Dim accesoDatos2 As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
                Dim ds2 As DataSet = accesoDatos2.ConsultarCargosAuditoresPlaneacionporNivel(drpResponsabilidad.SelectedValue)
                txtHorasAsignadas.Text = ds2.Tables(0).Rows(0)("porcentajeTrabajo")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Cargar el nombre de la empresa 
    ''' </summary>
    ''' <param name="idEmpresa"> Identificador de la empresa</param>
    ''' <remarks>''' <history>''' </history>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        ' Returns the auditing company id as text: idEmpresaAuditora when it is set, otherwise the
        ' company's own id. For example, company 7 with no auditor gives "7", and with auditor 3
        ' gives "3". It also fills lblNombreEmpresa and needs at least one TblEmpresa row.
        Dim componente As IConfiguracionEmpresa =
            LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = componente.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
        If ds.TblEmpresa(0).IsidEmpresaAuditoraNull Then
            lblIdEmpresaAuditora.Text = idEmpresa
        Else
            lblIdEmpresaAuditora.Text = ds.TblEmpresa(0).idEmpresaAuditora
        End If
        Return lblIdEmpresaAuditora.Text
    End Function


    ''' <summary>
    ''' Carga la informacion del trabajo a auditar 
    ''' </summary>
    ''' <param name="idTrabajoAudCandidato">Identificador del trabajo a auditar</param>
    ''' <remarks>''' <history>''' </history>
    Private Sub CargarTrabajoCandidato(ByVal idTrabajoAudCandidato As Integer)
        Dim componente As IaudPlaneacionAuditoria =
         LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim accesoDatos As New audDaoTrabajoAuditoria
        Dim accesoDatosGasto As New audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad
        ' Loads the stored basic data of the candidate work for this period and company, with the
        ' query-string values passed as they come.
        Dim ds As DsTrabajoAudCandidato = componente.ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(idTrabajoAudCandidato, Request("periodoFiscal"), Request("idEmpresa"))

        ' When the work already has stored data, the whole form is filled. Otherwise only its name
        ' is taken from the work catalogue in the Else branch.
        If ds.TblTrabajoAudCandidato.Count > 0 Then
            Me.lblTrabajoAuditarTitulo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblTrabajoCand")) & ": "

            Me.lblTrabajoAuditar.Text = ds.TblTrabajoAudCandidato(0).nombreTrabajo
            Me.txtAlcance.Text = ds.TblTrabajoAudCandidato(0).alcance
            Me.txtCantAuditores.Text = ds.TblTrabajoAudCandidato(0).cantidadAuditores
            ' The informative copy of the auditor count is what CargarResponsabilidades reads to
            ' choose the levels.
            Me.lblCantidadAuditoresInformativo.Text = ds.TblTrabajoAudCandidato(0).cantidadAuditores
            Me.txtDiasFeriados.Text = ds.TblTrabajoAudCandidato(0).diasFeriados
            Me.txtDurEstimada.Text = ds.TblTrabajoAudCandidato(0).duracionEstimada
            Me.txtFechaInicio.Text = WebCambios.ObtenerFechaComoCadenaSinHora(ds.TblTrabajoAudCandidato(0).fechaInicio)
            Me.txtHorasLab.Text = ds.TblTrabajoAudCandidato(0).horasDiariasLab
            Me.lblSemanaReq.Text = ds.TblTrabajoAudCandidato(0).duracionSemana
            Me.lblFechaFinConFeriadosBD.Text = ds.TblTrabajoAudCandidato(0).fechaFinConFeriados
            Me.lblFechaFinSinFeriadosBD.Text = ds.TblTrabajoAudCandidato(0).fechaFin
            Me.lblDiasCalendarioSinFeriadosBD.Text = ds.TblTrabajoAudCandidato(0).diasCalendario
            Me.lblDiasHabilesSinFeriadosBD.Text = ds.TblTrabajoAudCandidato(0).duracionDias

            ' A responsable id of 0 asks for every responsable of the work; the EDITAR command
            ' passes a single id instead.
            Dim ds3 As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = componente.ConsultarResponsablesPorTrabajoCandidaoAudInternas(idTrabajoAudCandidato, 0, Request("periodoFiscal"), Request("idEmpresa"))
            ' With no responsables, the grid is hidden and the entry boxes keep whatever they
            ' held.
            If ds3.Tables(0).Rows.Count <= 0 Then
                Me.gvResponsables.Visible = False
                Me.lblAuditores.Visible = True
            Else
                Me.gvResponsables.DataSource = ds3
                Me.gvResponsables.DataBind()

                ''''''No permite guardarse mas auditores(externos) si la cantidad de auditores llega al
                ''''''minimo de cantidad de auditores que se hayan dado en una entidad.
                If ds3.Tables(0).Rows.Count = ds.TblTrabajoAudCandidato(0).cantidadAuditores Then
                    Me.btnGuardarAud.Enabled = False
                Else
                    Me.btnGuardarAud.Enabled = True
                End If


                Me.gvResponsables.Visible = True
                Me.lblAuditores.Visible = True
                ' The entry boxes are cleared after a reload, so the next save creates a new
                ' responsable unless EDITAR fills them again.
                Me.txtDescripcionAuditoria.Text = ""
                Me.txtIdResponsable.Text = ""

                Me.txtValorHora.Text = ""
                Dim accesoDatos2 As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
                ' Resets the default hours from the first role of the currently selected level, so
                ' the role query must return a row.
                Dim ds2 As DataSet = accesoDatos2.ConsultarCargosAuditoresPlaneacionporNivel(drpResponsabilidad.SelectedValue)
                txtHorasAsignadas.Text = ds2.Tables(0).Rows(0)("porcentajeTrabajo")
            End If
            ' An empty last argument asks for every expense of the work; the EDITAR command passes
            ' one expense id.
            Dim ds6 As Com.Alvozo.LogicaNegocio.DsOtrosGastos = accesoDatosGasto.ConsultarGastosPorTrabajoauditoria(idTrabajoAudCandidato, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), "")
            If ds6.Tables(0).Rows.Count <= 0 Then
                Me.gvOtrosGastos.Visible = False
                Me.lblAuditores.Visible = False
            Else
                Me.gvOtrosGastos.DataSource = ds6
                Me.gvOtrosGastos.DataBind()
                Me.gvOtrosGastos.Visible = True
                Me.txtDescripcionConsumo.Text = ""
                Me.txtPrecio.Text = ""
                Me.txtCantidad.Text = ""
            End If


        Else

            ' Without stored basic data, only the work name is shown, taken from the work
            ' catalogue by the same id.
            Dim ds2 As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria = accesoDatos.ConsultartrabajosporIdTrabajo(idTrabajoAudCandidato)
            Me.lblTrabajoAuditar.Text = ds2.TblTrabajosAuditoria(0).NombreTrabajoAuditoria
        End If
    End Sub

    ''' <summary>
    ''' Valida los campos obligatorios para después guardar los datos básicos del trabajo a a auditar Y calcular la semana requerida.
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>
    ''' 15/11/2012  Se agrego el nombre del trabajo al datagrid</history>
    Protected Sub btnCalcularSemReq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcularSemReq.Click
        ' A missing start date is reported through the business error control. The exception is
        ' thrown and caught right here only to show that control and leave before any conversion
        ' runs.
        If Me.txtFechaInicio.Text = "" Then
            Try
                Dim exLn As New ExceptionLogicaNegocio
                Dim errLn As New ErrorLogicaNegocio
                errLn.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblFechaInicioObligatoria"))
                exLn.agregarError(errLn)
                ucErroresLN.llenarErrores(exLn)
                Throw exLn
            Catch ex As Exception
                ucErroresLN.Visible = True
                Exit Sub
            End Try

        End If
        ' The service takes a typed dataset, so a single new row carries the form values.
        Dim ds2 As New DsTrabajoAudCandidato
        ds2.TblTrabajoAudCandidato.AddTblTrabajoAudCandidatoRow(ds2.TblTrabajoAudCandidato.NewTblTrabajoAudCandidatoRow)
        ' Id 0 is sent when the page was opened without a work id, so the service treats the work
        ' as new.
        If Request("IdTrabajoAudCandidato") <> "" Then
            ds2.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = CInt(lblIdTrabajoAudCandidato.Text)
        Else
            ds2.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = 0
        End If
        ds2.TblTrabajoAudCandidato(0).nombreTrabajo = Me.lblTrabajoAuditar.Text
        ds2.TblTrabajoAudCandidato(0).alcance = Me.txtAlcance.Text
        ' CInt, CDec and CDate throw on empty or non-numeric text in these boxes; only the start
        ' date is checked first.
        ds2.TblTrabajoAudCandidato(0).cantidadAuditores = CInt(Me.txtCantAuditores.Text)
        ds2.TblTrabajoAudCandidato(0).duracionEstimada = CDec(Me.txtDurEstimada.Text)
        ds2.TblTrabajoAudCandidato(0).fechaInicio = CDate(Me.txtFechaInicio.Text)
        ds2.TblTrabajoAudCandidato(0).horasDiariasLab = CDec(Me.txtHorasLab.Text)
        ds2.TblTrabajoAudCandidato(0).diasFeriados = CInt(Me.txtDiasFeriados.Text)
        ds2.TblTrabajoAudCandidato(0).responsable = ""
        ' The action comes from the "texto" query value, which the redirect below sets to
        ' Modificar.
        ds2.TblTrabajoAudCandidato(0).Accion = Request("texto")


        ' Estimated duration in hours may not be lower than the daily working hours. For example,
        ' 6 against 8 shows the message and saves nothing, while 40 against 8 saves.
        If ds2.TblTrabajoAudCandidato(0).duracionEstimada < ds2.TblTrabajoAudCandidato(0).horasDiariasLab Then
            Me.lblHoraslabmayordurest.Text = String.Format(GetGlobalResourceObject("idioma", "lblHoraslabmenorHorasestima"))
            lblHoraslabmayordurest.Visible = True
        Else
            Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            ' The service returns the work id, which is kept in the label for the redirect.
            Me.lblIdTrabajoAudCandidato.Text = componente.GuardarDatosbasicosTrabajoCandidatoAudInternas(ds2, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
            Me.lblHoraslabmayordurest.Visible = False
            ' Reopens the page with the existing id, or with the new one when the page had none,
            ' so that a fresh first load reads back the computed dates and durations.
            Response.Redirect("DetallarPlanInterno.aspx?IdEmpresa=" & Request.Item("IdEmpresa") & "&IdTrabajoAudCandidato=" & If(Request.Item("IdTrabajoAudCandidato") <> "", Request.Item("IdTrabajoAudCandidato"), Me.lblIdTrabajoAudCandidato.Text) & "&texto=Modificar" & "&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario"))
            CargarTrabajoCandidato(CInt(lblIdTrabajoAudCandidato.Text))
        End If
    End Sub

    Protected Sub btnSeleccionarFechaInicio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarFechaInicio.Click
        ' Opens the calendar, which stays hidden until the start date button is pressed.
        Me.cdFechaInicio.Visible = True
        Me.btnSeleccionarFechaInicio.Focus()
    End Sub

    Protected Sub cdFechaInicio_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdFechaInicio.SelectionChanged
        ' The date is turned into text with the current culture, and the save handlers later read
        ' it back with CDate in that same culture.
        Me.txtFechaInicio.Text = cdFechaInicio.SelectedDate
        Me.cdFechaInicio.Visible = False
    End Sub

    '******************************************************************************************************************************************************
    ' REALIZA LA ACCION SOBRE LA BASEDE DATOS
    '******************************************************************************************************************************************************

    ''' <summary>
    ''' Guarda los datos de los auditores de un trabajo (BÁSICOS).
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>
    ''' 15/11/2012  Se agrego el nombre del trabajo al datagrid</history>
    Protected Sub btnGuardarAud_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarAud.Click

        ' Builds a one-row responsables dataset from the auditor entry boxes.
        Dim ds As New DsResponsablesTrabajo

        ds.TblResponsablesTrabajo.AddTblResponsablesTrabajoRow(ds.TblResponsablesTrabajo.NewTblResponsablesTrabajoRow)
        ' txtIdResponsable is filled by the EDITAR command. When it is empty, the id is left unset
        ' so the row is stored as a new auditor.
        If Me.txtIdResponsable.Text <> "" Then
            ds.TblResponsablesTrabajo(0).idResponsableTrabajoAudCandidato = CInt(txtIdResponsable.Text)
        End If

        ' The work id is taken from the query string, so the page must have been opened for an
        ' existing work.
        ds.TblResponsablesTrabajo(0).idTrabajoAudCandidato = CInt(Request("IdTrabajoAudCandidato"))
        ds.TblResponsablesTrabajo(0).nombreResponsable = Me.txtDescripcionAuditoria.Text
        ds.TblResponsablesTrabajo(0).idCargo = CInt(drpCargo.SelectedValue)
        ds.TblResponsablesTrabajo(0).idResponsabilidad = CInt(Me.drpResponsabilidad.SelectedValue)
        ' CInt rounds decimal hour text to a whole number, using banker's rounding on .5.
        ds.TblResponsablesTrabajo(0).NoHoras = CInt(Me.txtHorasAsignadas.Text)
        ds.TblResponsablesTrabajo(0).vlHora = CDec(Me.txtValorHora.Text)

        Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        componente.GuardarAuditorPorTrabajoCandAuditoriaInternas(ds, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

        Me.btnGuardarAud.Visible = True

        Me.btnCalcularSemReq.Visible = True
        ' Reloads the work so the grid, the auditor limit check and the cleared entry boxes
        ' reflect the save.
        CargarTrabajoCandidato(CInt(lblIdTrabajoAudCandidato.Text))

    End Sub

    ''' <summary>
    ''' Guarda los datos del trabajo a auditar
    ''' </summary>
    ''' <remarks>''' <history>''' </history>
    Protected Sub GuardarTrabajo()
        ' Same start-date check as btnCalcularSemReq_Click, shown through the error control.
        If Me.txtFechaInicio.Text = "" Then
            Try
                Dim exLn As New ExceptionLogicaNegocio
                Dim errLn As New ErrorLogicaNegocio
                errLn.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblFechaInicioObligatoria"))
                exLn.agregarError(errLn)
                ucErroresLN.llenarErrores(exLn)
                Throw exLn
            Catch ex As Exception
                ucErroresLN.Visible = True
                Exit Sub
            End Try

        End If
        Dim ds2 As New DsTrabajoAudCandidato
        ds2.TblTrabajoAudCandidato.AddTblTrabajoAudCandidatoRow(ds2.TblTrabajoAudCandidato.NewTblTrabajoAudCandidatoRow)
        If Request("IdTrabajoAudCandidato") <> "" Then
            ' Unlike btnCalcularSemReq_Click, the id here comes straight from the query string
            ' rather than from the label.
            ds2.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = CInt(Request("IdTrabajoAudCandidato"))
        Else
            ds2.TblTrabajoAudCandidato(0).idTrabajoAudCandidato = 0
        End If
        ds2.TblTrabajoAudCandidato(0).nombreTrabajo = Me.lblTrabajoAuditar.Text
        ds2.TblTrabajoAudCandidato(0).alcance = Me.txtAlcance.Text
        ds2.TblTrabajoAudCandidato(0).cantidadAuditores = CInt(Me.txtCantAuditores.Text)
        ds2.TblTrabajoAudCandidato(0).diasFeriados = CInt(Me.txtDiasFeriados.Text)
        ds2.TblTrabajoAudCandidato(0).duracionEstimada = CDec(Me.txtDurEstimada.Text)
        ' Auditor hours, supervisor hours and other expenses are sent as zero, and the hourly
        ' value is read from the auditor tab's txtValorHora box.
        ds2.TblTrabajoAudCandidato(0).horasAuditor = 0
        ds2.TblTrabajoAudCandidato(0).fechaInicio = CDate(Me.txtFechaInicio.Text)
        ds2.TblTrabajoAudCandidato(0).horasDiariasLab = CDec(Me.txtHorasLab.Text)
        ds2.TblTrabajoAudCandidato(0).horasSupervisor = 0
        ds2.TblTrabajoAudCandidato(0).valorHora = CDec(Me.txtValorHora.Text)
        ds2.TblTrabajoAudCandidato(0).otrosGastos = 0


        Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' The saved work id is returned and used to reload the form after the success message.
        Me.lblIdTrabajoAudCandidato.Text = componente.GuardarTrabajoCandidatoAudProceso(ds2)
        Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
        Me.lblExito.Visible = True
        CargarTrabajoCandidato(CInt(lblIdTrabajoAudCandidato.Text))

    End Sub
    ''' <summary>
    ''' Guarda información de otros gastos 
    ''' Condicional: Si el identificador del gasto que viene de la tabla detallar trabajo a auditar interna
    ''' 
    ''' --------------------------------------------
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>''' </history>
    Protected Sub btnGuardarOtros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarOtros.Click
        Dim ds6 As New DsOtrosGastos

        ds6.TblOtrosGastos.AddTblOtrosGastosRow(ds6.TblOtrosGastos.NewTblOtrosGastosRow)
        ds6.TblOtrosGastos(0).idTrabajoAuditoria = CInt(Request("IdTrabajoAudCandidato"))
        ' The same text box feeds both the concept name and its description.
        ds6.TblOtrosGastos(0).NombreConcepto = Me.txtDescripcionConsumo.Text
        ds6.TblOtrosGastos(0).descripcionConcepto = Me.txtDescripcionConsumo.Text
        ds6.TblOtrosGastos(0).costoUnitario = CDec(Me.txtPrecio.Text)
        ds6.TblOtrosGastos(0).cantidad = CInt(txtCantidad.Text)
        ' An empty TxtIdOtroGasto means a new expense (id 0). Otherwise it holds the id that the
        ' EDITAR command stored, and the save updates that expense.
        If (Me.TxtIdOtroGasto.Text = "") Then
            ds6.TblOtrosGastos(0).idConcepto = 0
        End If
        If (Me.TxtIdOtroGasto.Text <> "") Then
            ds6.TblOtrosGastos(0).idConcepto = CInt(TxtIdOtroGasto.Text)
        End If

        Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim daoGasto As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
        ' This DAO call takes the company before the fiscal period, the reverse of the order used
        ' in the other calls on this page.
        daoGasto.GuardarOtrosGastos(ds6, CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        ' The id is cleared after saving so the next save adds a new expense unless EDITAR is used
        ' again.
        Me.TxtIdOtroGasto.Text = ""
        Me.btnGuardarAud.Visible = True

        Me.btnCalcularSemReq.Visible = True

        CargarTrabajoCandidato(CInt(lblIdTrabajoAudCandidato.Text))
    End Sub

    '******************************************************************************************************************************************************
    '******************************************************************************************************************************************************

    ''' <summary>
    ''' Dirige el flujo del paginado de la responsabilidad.
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>''' </history>
    Protected Sub gvResponsables_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvResponsables.PageIndexChanging
        ' The grid keeps no data source across postbacks, so a page change queries all
        ' responsables again, using the field that Page_Load restored.
        Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds5 As DsTrabajoAudCandidato = componente.ConsultarResponsablesPorTrabajoCandidaoAudInternas(idTrabajoAudCandidato, 0, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        ' Rebinding the responsibility list also resets its selection, its roles and the default
        ' hours.
        CargarResponsabilidades()
        Me.gvResponsables.PageIndex = e.NewPageIndex
        Me.gvResponsables.DataSource = ds5
        Me.gvResponsables.DataBind()
        ' The rows of the new page are freshly created, so the delete links must be hidden again
        ' for read-only users or a finished plan.
        ValidarPermisosSoloLectura()
    End Sub


    ''' <summary>
    ''' Dirige el flujo del paginado de otros gastos.
    ''' </summary>
    ''' <param name="sender">Nombre del objeto</param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>''' </history>
    Protected Sub gvOtrosGastos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvOtrosGastos.PageIndexChanging
        Dim componente As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim accesoGastos As New audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad
        ' Requery all expenses for the work before moving to the new page.
        Dim ds6 As DsOtrosGastos = accesoGastos.ConsultarGastosPorTrabajoauditoria(idTrabajoAudCandidato, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), "")
        Me.gvOtrosGastos.PageIndex = e.NewPageIndex
        Me.gvOtrosGastos.DataSource = ds6
        Me.gvOtrosGastos.DataBind()
        ' Hides the delete links again on the newly bound rows.
        ValidarPermisosSoloLectura()
    End Sub


    ''' <summary>
    ''' Dirige las opciones del datagrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>''' </history>
    Protected Sub gvResponsables_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvResponsables.RowCommand
        ' Paging is handled by PageIndexChanging. Leaving here keeps the page number in
        ' CommandArgument from being stored as a responsable id.
        If e.CommandName = "Page" Then
            Exit Sub
        End If
        ' Keeping the id makes the next auditor save an update of this row instead of a new one.
        Me.txtIdResponsable.Text = CStr(e.CommandArgument)

        Dim componente As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim accesoRes As New audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad
        If (e.CommandName = "EDITAR") Then
            ' Passing the row's id returns just that responsable; its first row fills the form.
            Dim ds As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = componente.ConsultarResponsablesPorTrabajoCandidaoAudInternas(idTrabajoAudCandidato, CInt(e.CommandArgument), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

            Me.txtDescripcionAuditoria.Text = ds.TblTrabajoAudCandidato(0).responsable
            drpResponsabilidad.SelectedValue = ds.TblTrabajoAudCandidato(0).idResponsabilidad
            ' Roles depend on the level, so they are loaded for the stored level before the stored
            ' role is selected.
            CargarCargos(CInt(drpResponsabilidad.SelectedValue))
            Me.drpCargo.SelectedValue = ds.TblTrabajoAudCandidato(0).idCargo
            Me.txtValorHora.Text = ds.TblTrabajoAudCandidato(0).vlHora

            Me.txtHorasAsignadas.Text = ds.TblTrabajoAudCandidato(0).NoHoras
            Dim accesoDatosPerfil As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
            Dim dsPerfilUsuario As DataSet
            dsPerfilUsuario = accesoDatosPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

            Dim accesoDatos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
            Dim ds2 As DataSet = accesoDatos.ConsultarEstadoDeplanInterno(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
            If (dsPerfilUsuario.Tables(0).Rows.Count = 0) Then
                Response.Redirect("~/Public/SinPermisos.aspx")
            End If
            ' While editing, read-only profiles keep the save button disabled; any other profile
            ' gets it enabled so the row can be updated even when the auditor limit has been
            ' reached.
            If dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
                Me.btnGuardarAud.Enabled = False
            Else
                Me.btnGuardarAud.Enabled = True
            End If
        ElseIf e.CommandName = "ELIMINAR" Then
            ' Deletes the auditor by the row's id and reloads, so the grid and the auditor limit
            ' check reflect the removal.
            accesoRes.EliminarAuditor(CInt(e.CommandArgument))
            CargarTrabajoCandidato(CInt(lblIdTrabajoAudCandidato.Text))
        End If
    End Sub

    ''' <summary>
    ''' Dirige las opciones del datagrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">Argumento con los parámetros del evento que se lanza</param>
    ''' <remarks>''' <history>''' </history>
    Protected Sub gvOtrosGastos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvOtrosGastos.RowCommand
        If e.CommandName = "Page" Then
            Exit Sub
        End If
        ' Keeping the id makes the next expense save update this row instead of adding one.
        Me.TxtIdOtroGasto.Text = CStr(e.CommandArgument)
        Dim accesoGastos As New audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad
        If (e.CommandName = "EDITAR") Then
            ' The expense id is passed as the filter, so only that expense comes back and its
            ' first row fills the form.
            Dim ds6 As DsOtrosGastos = accesoGastos.ConsultarGastosPorTrabajoauditoria(CInt(Request("IdTrabajoAudCandidato")), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), CStr(e.CommandArgument))
            Me.TxtIdOtroGasto.Text = ds6.TblOtrosGastos(0).idConcepto
            Me.txtDescripcionConsumo.Text = ds6.TblOtrosGastos(0).descripcionConcepto
            Me.txtPrecio.Text = ds6.TblOtrosGastos(0).costoUnitario
            Me.txtCantidad.Text = ds6.TblOtrosGastos(0).cantidad
        ElseIf e.CommandName = "ELIMINAR" Then
            ' Deletes the expense by id and reloads the work so the grid no longer shows it.
            accesoGastos.EliminarOtrosGastos(CInt(e.CommandArgument))
            CargarTrabajoCandidato(CInt(lblIdTrabajoAudCandidato.Text))
        End If
    End Sub

    Protected Sub drpResponsabilidad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpResponsabilidad.SelectedIndexChanged
        ' A new level reloads its roles and resets the default hours from the first role's
        ' porcentajeTrabajo, so the level must have at least one role.
        CargarCargos(CInt(drpResponsabilidad.SelectedValue))


        Dim accesoDatos As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
        Dim ds As DataSet = accesoDatos.ConsultarCargosAuditoresPlaneacionporNivel(drpResponsabilidad.SelectedValue)
        txtHorasAsignadas.Text = ds.Tables(0).Rows(0)("porcentajeTrabajo")
    End Sub
End Class
