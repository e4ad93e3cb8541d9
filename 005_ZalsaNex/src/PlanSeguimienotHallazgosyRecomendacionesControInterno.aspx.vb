Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo

Public Class PlanSeguimienotHallazgosyRecomendacionesControInterno
    Inherits BasePage

    ''' <summary>
    ''' Set from the query string only during the first load. A new page instance serves each
    ''' request, so on postbacks this stays 0 and the handlers read Request values directly.
    ''' </summary>
    Public idEmpresa As Integer
    ''' <summary>
    ''' Set alongside idEmpresa on first load and passed to obtenerNombreEmpresaAndEstudio. The
    ''' loaders and save handlers read Request("idEstudio") rather than this field.
    ''' </summary>
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean
    Private AreasSinOpinion As Integer = 0

    ''' <summary>
    ''' The clicked item's Value doubles as the MultiView index, so the menu item Values must be the
    ''' view positions 0 to 3. The loop makes the clicked tab non-selectable, so clicking it again
    ''' raises no event, and makes every other tab selectable again. Only Selectable is touched, so
    ''' an Enabled = False set by validarPestannas stays in force.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick

        ' Integer.Parse throws on a Value that is not an integer, so item Values must be plain
        ' numbers such as "2".
        mvPlaneacionSeguimiento.ActiveViewIndex = Integer.Parse(e.Item.Value)
        'Posiciona los menu
        For li_j As Integer = 0 To MenuPestanas.Items.Count - 1
            ' The comparison is numeric: clicking the item with Value "2" matches li_j = 2, and
            ' only that item is locked. A Value outside 0 to 3 matches none of the inner tests, so
            ' the clicked item keeps its previous Selectable state.
            If li_j = CDbl(e.Item.Value) Then
                If CDbl(e.Item.Value) = 0 Then
                    MenuPestanas.Items(li_j).Selectable = False
                End If
                If CDbl(e.Item.Value) = 1 Then
                    MenuPestanas.Items(li_j).Selectable = False
                End If
                If CDbl(e.Item.Value) = 2 Then
                    MenuPestanas.Items(li_j).Selectable = False
                End If
                If CDbl(e.Item.Value) = 3 Then
                    MenuPestanas.Items(li_j).Selectable = False
                End If
            Else
                MenuPestanas.Items(li_j).Selectable = True
                ' This runs on every pass over a non-clicked item, so in a menu with more than one
                ' item any tab switch hides the last save or error message.
                lblExito.Visible = False
            End If
        Next
    End Sub


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''Posiciona los menu



        If Not Page.IsPostBack Then
            ' On the first request the first tab is shown as selected.
            ' gvListaRecomendacionesSeleccionar_SelectedIndexChanging resets the menu to this same
            ' tab when another recommendation is chosen.
            MenuPestanas.Items(0).Selected = True
            ''''Fin posiciona menu
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = Web.UI.WebControls.BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = Web.UI.WebControls.BorderStyle.Solid
        End If


        If Not Page.IsPostBack Then


            Dim MasterPagina As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same query fragment goes to the master page menu and to the breadcrumb, so their
            ' links keep the company, user and study. A value absent from the request is
            ' concatenated as empty text.
            Dim control As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' CInt throws on an absent idEstudio or IdEmpresa, so the page needs both in the
            ' request on first load.
            MasterPagina.CargarMenu("0404", 8, control, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

            ' Tab captions come from the global resource class idioma. The second and third tabs
            ' get a trailing " *" appended to their captions.
            MenuPestanas.Items(0).Text = String.Format(GetGlobalResourceObject("idioma", "InfoGeneralHallazgo"))
            MenuPestanas.Items(1).Text = String.Format(GetGlobalResourceObject("idioma", "ResponsablesImplantar")) & " *"
            MenuPestanas.Items(2).Text = String.Format(GetGlobalResourceObject("idioma", "AuditorSeguimiento")) & " *"
            MenuPestanas.Items(3).Text = String.Format(GetGlobalResourceObject("idioma", "ResponsablesSupervisarImplantacion"))


            ' The id query value picks one of three variants. Each variant sets lblEtapa, which
            ' CargaInfoHallazgos, CargarDatosAnalisisDelHallazgo and CargarSitioPrueba read, and
            ' lblTipoSeguimiento, which every plan save and query passes on. This block must
            ' therefore run before those loads. Only the first variant shows a scenario; the other
            ' two show a test site in the same lblEscenario. With any other id, neither label is
            ' set here.
            If Request("id") = "0404080101" Then
                lblEtapa.Text = "040405"

                MasterPagina.RutaPagina("0404080101", control)
                CargaEscenarioHallazgos()
                lblTipoSeguimiento.Text = "CI"
                lblTituloplanSeguimiento.Text = String.Format(GetGlobalResourceObject("idioma", "PlaneacionSeguimientoCI"))

            ElseIf Request("id") = "0404080201" Then
                lblEtapa.Text = "040406"

                MasterPagina.RutaPagina("0404080201", control)
                CargarSitioPrueba()
                lblTipoSeguimiento.Text = "PC"
                lblTituloplanSeguimiento.Text = String.Format(GetGlobalResourceObject("idioma", "PlaneacionSeguimientoPC"))
            ElseIf Request("id") = "0404080301" Then
                lblEtapa.Text = "040407"

                MasterPagina.RutaPagina("0404080301", control)
                CargarSitioPrueba()
                lblTipoSeguimiento.Text = "PS"
                lblTituloplanSeguimiento.Text = String.Format(GetGlobalResourceObject("idioma", "PlaneacionSeguimientoPS"))
            End If

            ' Request keys match without regard to case, so IdEmpresa and idEmpresa read the same
            ' query value.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If

            ' All data loading depends on a study id. Without one, only Permisos runs below.
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = CInt(Request("IdEstudio"))
                obtenerNombreEmpresaAndEstudio(idEstudio)

                ' The header and analysis loads both run the finding query again and read its
                ' first row. An empty result, for example an idHallazgo that does not exist for
                ' this stage, throws when Rows(0) is read.
                CargaInfoHallazgos() 'carga la informacion de los hallazgos en la pestañ1 
                CargarDatosAnalisisDelHallazgo() 'carga las causas y descripcion del impacto
                LlenarDatosRecomendacionesHallazgos() 'llena la grilla gvListaRecomendaciones
                LlenarDatosRecomendacionesHallazgosparaSeleccionar() ' llena la grilla gvListaRecomendacionesSeleccionar

                'Responsables de la Implantacion 
                CargarAreasResponsablesImplantar()
                ' Reloads the cargos for the area selected after binding, then loads the officials
                ' only if at least one cargo exists. CInt of the area value needs a non-empty area
                ' list. CargarAreasResponsablesImplantar already loads cargos when areas exist, so
                ' this repeats that step.
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(drpCargoResponsableImplantar.SelectedValue))
                End If

                'Responsables de supervisar la implantacion
                CargarAreasResponsablesSupervisarImplantacion()
                ' The supervision cascade works the same way, but its area loader does not fill
                ' cargos itself, so this call is the one that does.
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If

                'Auditor de seguimiento
                CargarAuditoresasignadosenlaimplementacion()
                ' Cell 1 of each row of gvListaRecomendacionesSeleccionar holds the recommendation
                ' id. On first load the first row is treated as current, and its saved
                ' responsible, auditor and supervisor are loaded. The implantation load must come
                ' before the auditor load, because the auditor load reads the lblEstadoPestanna2
                ' value that the implantation load sets.
                If gvListaRecomendacionesSeleccionar.Rows.Count > 0 Then
                    ' Kept in a label so that the id survives postbacks for
                    ' ActualizarEstadoRecomendaciones.
                    lblrecomendacionSeleccionada.Text = gvListaRecomendacionesSeleccionar.Rows(0).Cells(1).Text()
                    CargarDatosEncargadoImplantar(CInt(gvListaRecomendacionesSeleccionar.Rows(0).Cells(1).Text))
                    CargarDatosAuditorEncargadoImplantar(CInt(gvListaRecomendacionesSeleccionar.Rows(0).Cells(1).Text))
                    CargarDatosEncargadoSupervisar(CInt(gvListaRecomendacionesSeleccionar.Rows(0).Cells(1).Text))
                End If
            End If
            ' Runs on first load only. The Enabled = False it may set on the save buttons is
            ' carried across postbacks by view state.
            Permisos()
        End If
    End Sub

    ''' <summary>
    ''' Reads the idPerfil of the first profile row returned for the session user in the requested
    ''' company; an empty result throws when Rows(0) is read. For the Lider_del_equipo and
    ''' Gestor_de_empresa enum values, and for the value 6, all three save buttons are disabled.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

        ' The session entry under WebCambios.DATOS_SESION must hold a Sesion object, since
        ' IdUsuario is read straight from the cast.
        Dim dsperfil As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        Dim IPERFIL = dsperfil.Tables(0).Rows(0).Item("idPerfil")

        ' IPERFIL is typed Object, so these comparisons are late-bound numeric checks against the
        ' enum values.
        If (IPERFIL = Sesion.perfilEnum.Lider_del_equipo) OrElse (IPERFIL = Sesion.perfilEnum.Gestor_de_empresa) OrElse (IPERFIL = 6) Then
            btnGuardarResponsableImplantar.Enabled = False
            btnGuardarAuditorSeguimiento.Enabled = False
            btnGuardarResponsablesSupervisar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Gets the study service from the service locator and copies the study and company names from
    ''' the first TblEstudio row. A study id with no row throws on TblEstudio(0).
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(idEstudio As Integer)

        Dim RiesgosEtapa1 As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        RiesgosEtapa1 = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim ds As LogicaNegocio.DsEstudio = RiesgosEtapa1.CargarEstudio(idEstudio)


        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Fills the three header labels from the first row of the finding query, filtered by stage
    ''' (lblEtapa), study and idHallazgo, with the remaining filters empty. Each label holds the
    ''' localized caption, then ": ", then the column value; for finding 5, the id label reads the
    ''' lblid caption followed by ": 5".
    ''' </summary>
    Sub CargaInfoHallazgos()


        Dim daoHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim dsHallazgos As DataSet
        dsHallazgos = daoHallazgos.ConsultarDatosHallazgos(Me.lblEtapa.Text, CInt(Request("idEstudio")), Request("idHallazgo"), "", "", "", "", "")

        lblIdHallazgo.Text = String.Format(GetGlobalResourceObject("idioma", "lblid") & ": " & dsHallazgos.Tables(0).Rows(0).Item("idHallazgo"))
        lblDescripcionHallazgo.Text = String.Format(GetGlobalResourceObject("idioma", "lblHallazgo")) & ": " & dsHallazgos.Tables(0).Rows(0).Item("descripcionHallazgo")
        lblDetalleHallazgo.Text = String.Format(GetGlobalResourceObject("idioma", "detalleHallazgo")) & ": " & dsHallazgos.Tables(0).Rows(0).Item("detalleHallazgo")
    End Sub

    ''' <summary>
    ''' Called only in the 0404080101 variant. Looks up the scenario by the idEscenario query value
    ''' and writes the caption followed by id-description; for example, scenario 12 described as X
    ''' gives "...: 12-X".
    ''' </summary>
    Sub CargaEscenarioHallazgos()

        Dim dao As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoEscenario
        Dim dsEscenario As DataSet

        dsEscenario = dao.ConsultarEscenarioPoridEscenario(CInt(Request("idEscenario")))

        lblEscenario.Text = String.Format(GetGlobalResourceObject("idioma", "lblEscenario")) & ": " & dsEscenario.Tables(0).Rows(0).Item("idEscenario") & "-" & dsEscenario.Tables(0).Rows(0).Item("descripcionEscenario")

    End Sub

    ''' <summary>
    ''' Carga el nombre del sitio de Prueba en el label (lblEscenario)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarSitioPrueba()

        ' Queries sites by study and stage with an empty third filter and writes only the first
        ' row's nombreSitio. A study with several sites shows just that first one.
        Dim daoSitio As New AccesoDatosImpl.audEjecutarAuditoria.DaoSitio
        Dim ds As DataSet
        ds = daoSitio.ConsultarSitio(CInt(Request("idEstudio")), Me.lblEtapa.Text, "")

        lblEscenario.Text = String.Format(GetGlobalResourceObject("idioma", "SitioPrueba")) & ": " & ds.Tables(0).Rows(0).Item("nombreSitio")
    End Sub


    ''' <summary>
    ''' Runs the same finding query as CargaInfoHallazgos to fill the cause and impact text boxes,
    ''' then uses that row's idImpacto to fetch the impact rating description. CStr throws on a
    ''' DBNull column, so causas, DescripcionImpacto and idImpacto must all be set on the finding.
    ''' </summary>
    Sub CargarDatosAnalisisDelHallazgo()


        Dim daoHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim dsHallazgos As DataSet

        dsHallazgos = daoHallazgos.ConsultarDatosHallazgos(Me.lblEtapa.Text, CInt(Request("idEstudio")), Request("idHallazgo"), "", "", "", "", "")

        txtCausasHallazgo.Text = CStr(dsHallazgos.Tables(0).Rows(0).Item("causas"))
        txtDescripcionImpacto.Text = CStr(dsHallazgos.Tables(0).Rows(0).Item("DescripcionImpacto"))

        '' Consultar la prioridad o calificacion del impacto 
        Dim dsHallazgosImpacto As DataSet
        ' The impact id is passed as text, and the first row's descripcion becomes lblImpacto.
        dsHallazgosImpacto = daoHallazgos.ConsultarPrioridadCalificacionImpacto(CStr(dsHallazgos.Tables(0).Rows(0).Item("idImpacto")))
        lblImpacto.Text = CStr(dsHallazgosImpacto.Tables(0).Rows(0).Item("descripcion"))
    End Sub


    ''' <summary>
    ''' Binds every recommendation of the finding, with its follow-up status, to the display grid.
    ''' An empty result hides the grid without binding it.
    ''' </summary>
    Private Sub LlenarDatosRecomendacionesHallazgos()

        Dim daoRecomendacionesHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsRecomendacionesHallazgos As DataSet

        ' Uses the same query and arguments as LlenarDatosRecomendacionesHallazgosparaSeleccionar,
        ' so both grids are fed from this one result shape.
        dsRecomendacionesHallazgos = daoRecomendacionesHallazgos.ConsultarrecomendacionesHallazgosConEstadoSeguimiento(Request("idHallazgo"), "")

        If dsRecomendacionesHallazgos.Tables(0).Rows.Count <= 0 Then


            Me.gvListaRecomendaciones.Visible = False
        Else
            Me.gvListaRecomendaciones.DataSource = dsRecomendacionesHallazgos.Tables(0)
            Me.gvListaRecomendaciones.DataBind()
            Me.gvListaRecomendaciones.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Sets both Enabled and Selectable for tabs 1 to 3; tab 0 is never changed here. The callers
    ''' derive the flags from saved data. Tab 1 is always passed True. Tab 2 opens once a complete
    ''' implantation responsible or an auditor with a date is saved. Tab 3 opens once an auditor
    ''' with a date is saved.
    ''' </summary>
    Public Sub validarPestannas(pestanna1 As Boolean, pestanna2 As Boolean, pestanna3 As Boolean)
        '' seccion para habilitar o deshabilitar menus
        MenuPestanas.Items(1).Enabled = pestanna1
        MenuPestanas.Items(2).Enabled = pestanna2
        MenuPestanas.Items(3).Enabled = pestanna3

        MenuPestanas.Items(1).Selectable = pestanna1
        MenuPestanas.Items(2).Selectable = pestanna2
        MenuPestanas.Items(3).Selectable = pestanna3

    End Sub

    ''' <summary>
    ''' Binds the same recommendation rows to the selectable grid. During this DataBind,
    ''' gvListaRecomendacionesSeleccionar_RowDataBound turns each row's answered flag into the lblSi
    ''' or lblNo resource text.
    ''' </summary>
    Private Sub LlenarDatosRecomendacionesHallazgosparaSeleccionar()

        Dim daoRecomendacionesHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsRecomendacionesHallazgos As DataSet

        dsRecomendacionesHallazgos = daoRecomendacionesHallazgos.ConsultarrecomendacionesHallazgosConEstadoSeguimiento(Request("idHallazgo"), "")

        If dsRecomendacionesHallazgos.Tables(0).Rows.Count <= 0 Then


            Me.gvListaRecomendacionesSeleccionar.Visible = False
        Else
            Me.gvListaRecomendacionesSeleccionar.DataSource = dsRecomendacionesHallazgos.Tables(0)
            Me.gvListaRecomendacionesSeleccionar.DataBind()
            Me.gvListaRecomendacionesSeleccionar.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Carga las areas en el Drop down List de responsables de Implantar
    ''' </summary>
    Private Sub CargarAreasResponsablesImplantar(Optional ByVal idAreaSeleccionada As String = "")
        Dim dsAreas As LogicaNegocio.DsEstudioArea


        Dim daocaracterizacion As New AccesoDatosImpl.SistemaGestionRiesgos.DaoCaracterizacion
        dsAreas = daocaracterizacion.ConsultarAreasPoridEstudioAndIdEmpresa(CInt(Request("idEstudio")), CInt(Request("idEmpresa")), "", "")
        Me.drpAreaResponsableImplantar.DataSource = dsAreas
        Me.drpAreaResponsableImplantar.DataTextField = "descripcionLista"
        Me.drpAreaResponsableImplantar.DataValueField = "idArea"
        Me.drpAreaResponsableImplantar.DataBind()
        Me.drpAreaResponsableImplantar.Visible = True

        If idAreaSeleccionada <> "" Then
            Me.CargarCargosResponsablesImplantar(CInt(idAreaSeleccionada))
        End If

        ' With no areas, the cargo and official lists keep their previous items.
        If dsAreas.Tables(0).Rows.Count > 0 Then
            Call CargarCargosResponsablesImplantar(CInt(Me.drpAreaResponsableImplantar.SelectedValue))
        End If
    End Sub

    ''' <summary>
    ''' Carga los Cargos en el Drop down List de responsables de implantar
    ''' </summary>
    ''' <param name="idArea"></param>
    ''' <remarks></remarks>
    Private Sub CargarCargosResponsablesImplantar(ByVal idArea As Integer)
        Dim lista As LogicaNegocio.DsCargo

        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo
        lista = dao.ConsultarCargoPoridArea(idArea, "", "")

        If lista.Tables(0).Rows.Count > 0 Then
            Me.drpCargoResponsableImplantar.DataSource = lista
            Me.drpCargoResponsableImplantar.DataTextField = "descripcionLista"
            Me.drpCargoResponsableImplantar.DataValueField = "idCargo"
            Me.drpCargoResponsableImplantar.DataBind()
            Me.drpCargoResponsableImplantar.Visible = True
        Else
            ' Officials are cleared too, so they do not stay bound to a cargo of the previously
            ' chosen area.
            drpCargoResponsableImplantar.Items.Clear()
            drpFuncionarioResponsableImplantar.Items.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Carga los funcionarios en el drop down list con respecto al cargo seleccionado
    ''' </summary>
    ''' <param name="idCargo"></param>
    ''' <remarks></remarks>
    Private Sub CargarFuncionariosResponsablesImplantar(ByVal idCargo As Integer)
        Dim lista As LogicaNegocio.DsFuncionario

        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoFuncionario
        lista = dao.ConsultarFuncionarioPoridCargo(idCargo)

        If lista.Tables(0).Rows.Count > 0 Then
            Me.drpFuncionarioResponsableImplantar.DataSource = lista
            Me.drpFuncionarioResponsableImplantar.DataTextField = "descripcionLista"
            Me.drpFuncionarioResponsableImplantar.DataValueField = "idFuncionario"
            Me.drpFuncionarioResponsableImplantar.DataBind()
            Me.drpFuncionarioResponsableImplantar.Visible = True
        Else
            drpFuncionarioResponsableImplantar.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Se activa o se desactiva el calendario de responsables de Implantar
    ''' </summary>
    Protected Sub btnCalendarioCompromisoResponsableImplantar_Click(sender As Object, e As EventArgs) Handles btnCalendarioCompromisoResponsableImplantar.Click
        ' Toggles the commitment-date calendar. Its SelectionChanged handler hides it again once a
        ' date is picked.
        If Me.CalendarCompromisoResponsableImplantar.Visible Then
            Me.CalendarCompromisoResponsableImplantar.Visible = False
        Else
            Me.CalendarCompromisoResponsableImplantar.Visible = True
        End If
    End Sub

    Protected Sub CalendarCompromisoResponsableImplantar_SelectionChanged(sender As Object, e As EventArgs) Handles CalendarCompromisoResponsableImplantar.SelectionChanged
        ' A calendar date has no time part, so CStr yields only the date in the current culture's
        ' format. btnGuardarResponsableImplantar_Click parses it back with CDate under the same
        ' culture.
        Me.txtFechaCompromisoResponsableImplantar.Text = CStr(CalendarCompromisoResponsableImplantar.SelectedDate)
        Me.CalendarCompromisoResponsableImplantar.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the implantation responsible, with role code RI, for the row selected in
    ''' gvListaRecomendacionesSeleccionar. It passes the study, the recommendation id from cell 1,
    ''' the area, the official, no auditor, the commitment date and the follow-up type from
    ''' lblTipoSeguimiento. Any failure lands in the Catch and its message replaces the success
    ''' text: no selected row (SelectedIndex -1), an empty official list, or date text that CDate
    ''' cannot parse.
    ''' </summary>
    Protected Sub btnGuardarResponsableImplantar_Click(sender As Object, e As EventArgs) Handles btnGuardarResponsableImplantar.Click

        Try
            Dim daoPlanSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento()

            daoPlanSeguimiento.GuardarresponsablesPlanEjecucion(CInt(Request("idEstudio")), CInt(gvListaRecomendacionesSeleccionar.Rows(gvListaRecomendacionesSeleccionar.SelectedIndex).Cells(1).Text), CInt(drpAreaResponsableImplantar.SelectedValue), CInt(drpFuncionarioResponsableImplantar.SelectedValue), Nothing, CDate(txtFechaCompromisoResponsableImplantar.Text), "RI", lblTipoSeguimiento.Text)
            lblExito.Visible = True
            lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))

            ' Stored before the refresh, because ActualizarEstadoRecomendaciones reloads the tabs
            ' for the id held in this label.
            Me.lblrecomendacionSeleccionada.Text = gvListaRecomendacionesSeleccionar.Rows(gvListaRecomendacionesSeleccionar.SelectedIndex).Cells(1).Text()
            ActualizarEstadoRecomendaciones()

        Catch ex As Exception
            ' The error text is made visible only when Page.IsValid is True.
            lblExito.Visible = Page.IsValid
            lblExito.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the page after a save. It rebinds both recommendation grids so their status
    ''' columns reflect the saved plan, and rebuilds the area, cargo and official lists for both
    ''' responsible tabs as well as the auditor list. It then reloads the saved assignments for
    ''' lblrecomendacionSeleccionada, which also recomputes which tabs are enabled.
    ''' </summary>
    Public Sub ActualizarEstadoRecomendaciones()

        ' The selected row index is held in a label as text across the rebind and restored with
        ' CInt. With nothing selected, -1 is stored and restored.
        Me.lblIndexrecomendacionSeleccionada.Text = CStr(gvListaRecomendacionesSeleccionar.SelectedIndex)
        LlenarDatosRecomendacionesHallazgosparaSeleccionar()
        gvListaRecomendacionesSeleccionar.SelectedIndex = CInt(Me.lblIndexrecomendacionSeleccionada.Text)

        'esto sirve para actualizar el estado si ya se ha guardado la planeacion
        LlenarDatosRecomendacionesHallazgos()
        LlenarDatosRecomendacionesHallazgosparaSeleccionar()


        CargarAreasResponsablesImplantar()
        CargarCargosResponsablesImplantar(CInt(Me.drpAreaResponsableImplantar.SelectedValue))
        If Me.drpCargoResponsableImplantar.SelectedValue <> "" Then
            CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
        End If


        'Responsables de supervisar la implantacion
        CargarAreasResponsablesSupervisarImplantacion()
        CargarCargosResponsablesSupervisarImplantacion(CInt(Me.drpAreaResponsablesSupervisar.SelectedValue))
        If Not Me.drpCargoResponsablesSupervisar.SelectedValue = "" Then
            CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
        End If

        CargarAuditoresasignadosenlaimplementacion()
        ' CInt needs lblrecomendacionSeleccionada to hold a number. It holds one once Page_Load
        ' has found at least one recommendation, or once the implantation save has run.
        CargarDatosEncargadoImplantar(CInt(lblrecomendacionSeleccionada.Text))
        CargarDatosAuditorEncargadoImplantar(CInt(lblrecomendacionSeleccionada.Text))
        CargarDatosEncargadoSupervisar(CInt(Me.lblrecomendacionSeleccionada.Text))

    End Sub


    ''' <summary>
    ''' Loads the saved RI assignment for one recommendation into the implantation tab. The
    ''' assignment counts as saved only when the first row has idArea, idFuncionario and
    ''' fechaCompromiso all non-null. Otherwise, or when there is no row, the lists fall back to
    ''' their defaults, the date is cleared, and the auditor and supervision tabs are disabled. The
    ''' outcome is recorded as "True" or "False" in lblEstadoPestanna2.
    ''' </summary>
    Public Sub CargarDatosEncargadoImplantar(idRecomendacion As Integer)
        Dim daoPlanSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento()
        Dim dsDatosResponsable As DataSet = daoPlanSeguimiento.ConsultarEncargadosImplantarRecomendacion(Request("idEstudio"), CStr(idRecomendacion), Me.lblTipoSeguimiento.Text, "RI")


        If (dsDatosResponsable.Tables(0).Rows.Count > 0) Then

            ' All three columns must be non-null, so a partly filled row is handled exactly like
            ' having no row.
            If Not (dsDatosResponsable.Tables(0).Rows(0)("idArea") Is DBNull.Value) And Not (dsDatosResponsable.Tables(0).Rows(0)("idFuncionario") Is DBNull.Value) And Not (dsDatosResponsable.Tables(0).Rows(0)("fechaCompromiso") Is DBNull.Value) Then
                ' Rebuilds the cascade from the stored ids. For example, with idArea 3, idCargo 7
                ' and idFuncionario 15: the areas are bound and 3 selected, then the cargos of
                ' area 3 bound and 7 selected, then the officials of cargo 7 bound and 15
                ' selected. Each SelectedValue must be set after its list is bound and before the
                ' next list is loaded from it.
                Me.CargarAreasResponsablesImplantar(CStr(dsDatosResponsable.Tables(0).Rows(0)("idArea")))
                drpAreaResponsableImplantar.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idArea"))
                Me.CargarCargosResponsablesImplantar(CInt(dsDatosResponsable.Tables(0).Rows(0)("idArea")))
                Me.drpCargoResponsableImplantar.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idCargo"))
                Me.CargarFuncionariosResponsablesImplantar(CInt(dsDatosResponsable.Tables(0).Rows(0)("idCargo")))
                drpFuncionarioResponsableImplantar.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idFuncionario"))

                ' CStr formats the stored date in the current culture, the same form the calendar
                ' writes into this box.
                txtFechaCompromisoResponsableImplantar.Text = CStr(dsDatosResponsable.Tables(0).Rows(0)("fechaCompromiso"))
                Me.validarPestannas(True, True, False)

                ' Kept as text so that CargarDatosAuditorEncargadoImplantar can read it back with
                ' CBool, including on later postbacks.
                lblEstadoPestanna2.Text = "True"
            Else
                CargarAreasResponsablesImplantar()
                CargarCargosResponsablesImplantar(CInt(Me.drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If

                txtFechaCompromisoResponsableImplantar.Text = ""

                Me.validarPestannas(True, False, False)
                lblEstadoPestanna2.Text = "False"
            End If
        Else
            Me.CargarAreasResponsablesImplantar()
            CargarCargosResponsablesImplantar(CInt(Me.drpAreaResponsableImplantar.SelectedValue))
            If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
            End If

            txtFechaCompromisoResponsableImplantar.Text = ""

            Me.validarPestannas(True, False, False)
            lblEstadoPestanna2.Text = "False"
        End If
    End Sub

    ''' <summary>
    ''' Runs before the selection changes, so the new row is read through e.NewSelectedIndex, and
    ''' its cell 1 holds the recommendation id. The three saved assignments load in the order the
    ''' tab gating needs. The page then returns to the first view and resets the area search fields
    ''' of the implantation tab.
    ''' </summary>
    Protected Sub gvListaRecomendacionesSeleccionar_SelectedIndexChanging(sender As Object, e As GridViewSelectEventArgs) Handles gvListaRecomendacionesSeleccionar.SelectedIndexChanging

        Dim idRecomendacion As Integer = CInt(Me.gvListaRecomendacionesSeleccionar.Rows(e.NewSelectedIndex).Cells(1).Text())

        ''Responsables de la Implantacion 

        CargarDatosEncargadoImplantar(idRecomendacion)

        'Auditor de seguimiento
        CargarDatosAuditorEncargadoImplantar(idRecomendacion)

        CargarDatosEncargadoSupervisar(idRecomendacion)

        ' Hides the message from any earlier save, so it is not shown against the newly chosen
        ' recommendation.
        lblExito.Visible = False

        'Abrir primera vista
        mvPlaneacionSeguimiento.ActiveViewIndex = 0
        'Posiciona los menu se posiciona en Info general del hallazgo Primer pestaña
        MenuPestanas.Items(0).Selected = True




        BorrarlasBusquedas()

    End Sub

    ''' <summary>
    ''' Clears only the area search controls of the implantation tab. The cargo searches and the
    ''' supervision tab's searches keep their input.
    ''' </summary>
    Public Sub BorrarlasBusquedas()

        Me.rblCriterioAreaRI.ClearSelection()
        Me.txtCriterioAreaRI.Text = ""
        Me.lblCodigoNoValidoAreaRI.Visible = False
        Me.lblDebeSeleccionarCriterioAreaRI.Visible = False
        Me.lblNoCargosAreaRI.Visible = False

    End Sub


    ''' <summary>
    ''' Changing the area reloads its cargos, then the officials of the selected cargo if there is
    ''' one. An area without cargos leaves both lists empty.
    ''' </summary>
    Protected Sub drpAreaResponsableImplantar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreaResponsableImplantar.SelectedIndexChanged
        CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
        If Not drpCargoResponsableImplantar.SelectedValue = "" Then
            CargarFuncionariosResponsablesImplantar(CInt(drpCargoResponsableImplantar.SelectedValue))
        End If
    End Sub

    Protected Sub drpCargoResponsableImplantar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpCargoResponsableImplantar.SelectedIndexChanged
        ' Reloads the officials for the newly chosen cargo.
        CargarFuncionariosResponsablesImplantar(CInt(drpCargoResponsableImplantar.SelectedValue))
    End Sub

    ''' <summary>
    ''' Carga las areas en el Drop down List de responsables de Supervisar
    ''' </summary>
    Private Sub CargarAreasResponsablesSupervisarImplantacion()
        Dim lista As LogicaNegocio.DsEstudioArea


        Dim RiesgosEtapa1 As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        RiesgosEtapa1 = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        lista = RiesgosEtapa1.ConsultarAreasEstudios(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

        If lista.Tables(0).Rows.Count > 0 Then
            Me.drpAreaResponsablesSupervisar.DataSource = lista
            Me.drpAreaResponsablesSupervisar.DataTextField = "descripcionLista"
            Me.drpAreaResponsablesSupervisar.DataValueField = "idArea"
            Me.drpAreaResponsablesSupervisar.DataBind()
            Me.drpAreaResponsablesSupervisar.Visible = True




        Else
            drpAreaResponsablesSupervisar.Items.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Carga los Cargos en el Drop down List de responsables de supervisar
    ''' </summary>
    ''' <param name="idArea"></param>
    ''' <remarks></remarks>
    Private Sub CargarCargosResponsablesSupervisarImplantacion(ByVal idArea As Integer)
        Dim lista As LogicaNegocio.DsCargo

        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo
        lista = dao.ConsultarCargoPoridArea(idArea, "", "")

        If lista.Tables(0).Rows.Count > 0 Then
            Me.drpCargoResponsablesSupervisar.DataSource = lista
            Me.drpCargoResponsablesSupervisar.DataTextField = "descripcionLista"
            Me.drpCargoResponsablesSupervisar.DataValueField = "idCargo"
            Me.drpCargoResponsablesSupervisar.DataBind()
            Me.drpCargoResponsablesSupervisar.Visible = True
        Else
            drpCargoResponsablesSupervisar.Items.Clear()
            drpFuncionarioResponsablesSupervisar.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Carga los funcionarios en el drop down list con respecto al cargo seleccionado
    ''' </summary>
    ''' <param name="idCargo"></param>
    ''' <remarks></remarks>
    Private Sub CargarFuncionariosResponsablesSupervisarImplantacion(ByVal idCargo As Integer)
        Dim lista As LogicaNegocio.DsFuncionario

        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoFuncionario
        lista = dao.ConsultarFuncionarioPoridCargo(idCargo)

        If lista.Tables(0).Rows.Count > 0 Then
            Me.drpFuncionarioResponsablesSupervisar.DataSource = lista
            Me.drpFuncionarioResponsablesSupervisar.DataTextField = "descripcionLista"
            Me.drpFuncionarioResponsablesSupervisar.DataValueField = "idFuncionario"
            Me.drpFuncionarioResponsablesSupervisar.DataBind()
            Me.drpFuncionarioResponsablesSupervisar.Visible = True
        Else
            drpFuncionarioResponsablesSupervisar.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' An area change on the supervision tab reloads the cargos, then the officials when a cargo
    ''' exists.
    ''' </summary>
    Protected Sub drpAreaResponsablesSupervisar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreaResponsablesSupervisar.SelectedIndexChanged
        CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
        If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
            CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
        End If
    End Sub

    Protected Sub drpCargoResponsablesSupervisar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpCargoResponsablesSupervisar.SelectedIndexChanged
        ' Reloads the supervision officials for the newly chosen cargo.
        CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
    End Sub

    ''' <summary>
    ''' Binds the company's auditors, showing nombreCompletoUsuario and keeping idUsuario as the
    ''' value. With no auditors, both the auditor list and its profile list are cleared.
    ''' </summary>
    Private Sub CargarAuditoresasignadosenlaimplementacion()
        Dim lista As DataSet


        Dim daoPlan As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento

        lista = daoPlan.ConsultarAuditorporIdEmpresa(CInt(Request("idEmpresa")))

        If lista.Tables(0).Rows.Count > 0 Then

            Me.drpAuditorSeguimiento.DataSource = lista
            Me.drpAuditorSeguimiento.DataTextField = "nombreCompletoUsuario"
            Me.drpAuditorSeguimiento.DataValueField = "idUsuario"
            Me.drpAuditorSeguimiento.DataBind()
            Me.drpAuditorSeguimiento.Visible = True
        Else
            drpAuditorSeguimiento.Items.Clear()
            drpCargoAuditorSeguimiento.Items.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Fills the auditor's second list with the profiles returned for the chosen user in the
    ''' requested company, showing nombrePerfil and keeping idPerfil. There is no empty-result
    ''' branch, so a user with no rows leaves the list bound with no items.
    ''' </summary>
    Public Sub LlenarCargosAuditor(ByVal idUsuario As Integer)
        Dim daoPerfil As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim perfil As DataSet
        perfil = daoPerfil.ConsultarUsuarios(CStr(idUsuario), Request("idEmpresa"))

        Me.drpCargoAuditorSeguimiento.DataSource = perfil
        Me.drpCargoAuditorSeguimiento.DataTextField = "nombrePerfil"
        Me.drpCargoAuditorSeguimiento.DataValueField = "idPerfil"
        Me.drpCargoAuditorSeguimiento.DataBind()

    End Sub

    Protected Sub drpAuditorSeguimiento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAuditorSeguimiento.SelectedIndexChanged

        ' Picking another auditor reloads that user's profiles.
        LlenarCargosAuditor(CInt(drpAuditorSeguimiento.SelectedValue))
    End Sub

    ''' <summary>
    ''' Saves the follow-up auditor with role code AA. Area and official are passed as Nothing, and
    ''' the auditor's idUsuario goes in the auditor position. Failures are shown through lblExito,
    ''' as in the implantation save.
    ''' </summary>
    Protected Sub btnGuardarAuditorSeguimiento_Click(sender As Object, e As EventArgs) Handles btnGuardarAuditorSeguimiento.Click

        Try
            Dim daoPlanSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento()

            daoPlanSeguimiento.GuardarresponsablesPlanEjecucion(CInt(Request("idEstudio")), CInt(Me.gvListaRecomendacionesSeleccionar.Rows(gvListaRecomendacionesSeleccionar.SelectedIndex).Cells(1).Text), Nothing, Nothing, CInt(Me.drpAuditorSeguimiento.SelectedValue), CDate(Me.txtFechaCompromisoAuditorSeguimiento.Text), "AA", lblTipoSeguimiento.Text)

            lblExito.Visible = True
            lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))

            ' The refresh reloads the tabs for lblrecomendacionSeleccionada, which this handler
            ' does not set. It holds the id stored at first load or by the last implantation save.
            ActualizarEstadoRecomendaciones()
        Catch ex As Exception
            lblExito.Visible = Page.IsValid
            lblExito.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved AA assignment for one recommendation. If the first row has non-null
    ''' idAuditor and fechaCompromiso, that auditor is selected, its profiles and date are filled,
    ''' "True" goes into lblEstadoPestanna3, and all three tabs are enabled. Otherwise the first
    ''' auditor's profiles are shown, the date is cleared, the auditor tab follows
    ''' lblEstadoPestanna2, and the supervision tab stays disabled.
    ''' </summary>
    Public Sub CargarDatosAuditorEncargadoImplantar(idRecomendacion As Integer)
        Dim daoPlanSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento()
        Dim dsDatosResponsable As DataSet = daoPlanSeguimiento.ConsultarEncargadosImplantarRecomendacion(Request("idEstudio"), CStr(idRecomendacion), Me.lblTipoSeguimiento.Text, "AA")

        If (dsDatosResponsable.Tables(0).Rows.Count > 0) Then

            If Not (dsDatosResponsable.Tables(0).Rows(0)("idAuditor") Is DBNull.Value) And Not (dsDatosResponsable.Tables(0).Rows(0)("fechaCompromiso") Is DBNull.Value) Then

                ' The list is rebound before SelectedValue is set, so that the stored auditor id
                ' is among its items.
                CargarAuditoresasignadosenlaimplementacion()
                drpAuditorSeguimiento.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idAuditor"))
                Me.txtFechaCompromisoAuditorSeguimiento.Text = CStr(dsDatosResponsable.Tables(0).Rows(0)("fechaCompromiso"))
                LlenarCargosAuditor(CInt(Me.drpAuditorSeguimiento.SelectedValue))

                lblEstadoPestanna3.Text = "True"

                Me.validarPestannas(True, True, True)

            Else
                CargarAuditoresasignadosenlaimplementacion()
                ' CInt of the default auditor needs at least one auditor in the list.
                LlenarCargosAuditor(CInt(Me.drpAuditorSeguimiento.SelectedValue))

                Me.txtFechaCompromisoAuditorSeguimiento.Text = ""
                lblEstadoPestanna3.Text = "False"

                ' lblEstadoPestanna2 must already hold "True" or "False" for CBool to convert it,
                ' which is why CargarDatosEncargadoImplantar runs before this method.
                Me.validarPestannas(True, CBool(lblEstadoPestanna2.Text), CBool(lblEstadoPestanna3.Text))

            End If
        Else
            CargarAuditoresasignadosenlaimplementacion()

            LlenarCargosAuditor(CInt(Me.drpAuditorSeguimiento.SelectedValue))

            Me.txtFechaCompromisoAuditorSeguimiento.Text = ""
            lblEstadoPestanna3.Text = "False"

            Me.validarPestannas(True, CBool(lblEstadoPestanna2.Text), CBool(lblEstadoPestanna3.Text))
        End If

    End Sub

    ''' <summary>
    ''' Saves the supervision responsible with role code RS, using the supervision tab's area,
    ''' official and date and no auditor. Failures are shown through lblExito.
    ''' </summary>
    Protected Sub btnGuardarResponsablesSupervisar_Click(sender As Object, e As EventArgs) Handles btnGuardarResponsablesSupervisar.Click
        Try
            Dim daoPlanSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento()
            daoPlanSeguimiento.GuardarresponsablesPlanEjecucion(CInt(Request("idEstudio")), CInt(Me.gvListaRecomendacionesSeleccionar.Rows(gvListaRecomendacionesSeleccionar.SelectedIndex).Cells(1).Text), CInt(Me.drpAreaResponsablesSupervisar.SelectedValue), CInt(drpFuncionarioResponsablesSupervisar.SelectedValue), Nothing, CDate(Me.txtFechaCompromisoResponsablesSupervisar.Text), "RS", lblTipoSeguimiento.Text)

            lblExito.Visible = True
            lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))


            ActualizarEstadoRecomendaciones()


        Catch ex As Exception
            lblExito.Visible = Page.IsValid
            lblExito.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved RS assignment into the supervision tab. It uses the same completeness rule
    ''' as the implantation version (area, official and date all non-null) but leaves the tab gating
    ''' alone. The area list is bound, the stored area selected, and then cargos and officials are
    ''' loaded from each list's SelectedValue in turn.
    ''' </summary>
    Public Sub CargarDatosEncargadoSupervisar(idRecomendacion As Integer)
        Dim daoPlanSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPlanSeguimiento()
        Dim dsDatosResponsable As DataSet = daoPlanSeguimiento.ConsultarEncargadosImplantarRecomendacion(Request("idEstudio"), CStr(idRecomendacion), Me.lblTipoSeguimiento.Text, "RS")

        If (dsDatosResponsable.Tables(0).Rows.Count > 0) Then

            If Not (dsDatosResponsable.Tables(0).Rows(0)("idArea") Is DBNull.Value) And Not (dsDatosResponsable.Tables(0).Rows(0)("idFuncionario") Is DBNull.Value) And Not (dsDatosResponsable.Tables(0).Rows(0)("fechaCompromiso") Is DBNull.Value) Then

                CargarAreasResponsablesSupervisarImplantacion()
                drpAreaResponsablesSupervisar.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idArea"))
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                drpCargoResponsablesSupervisar.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idCargo"))
                CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                drpFuncionarioResponsablesSupervisar.SelectedValue = CStr(dsDatosResponsable.Tables(0).Rows(0)("idFuncionario"))

                txtFechaCompromisoResponsablesSupervisar.Text = CStr(dsDatosResponsable.Tables(0).Rows(0)("fechaCompromiso"))
            Else
                CargarAreasResponsablesSupervisarImplantacion()
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If
                txtFechaCompromisoResponsablesSupervisar.Text = ""
            End If
        Else
            CargarAreasResponsablesSupervisarImplantacion()
            CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
            If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
            End If
            txtFechaCompromisoResponsablesSupervisar.Text = ""
        End If
    End Sub

    Protected Sub btnCalendarioCompromisoAuditorSeguimiento_Click(sender As Object, e As EventArgs) Handles btnCalendarioCompromisoAuditorSeguimiento.Click
        ' Shows or hides the auditor's commitment-date calendar, as the implantation tab's
        ' calendar button does.
        If Me.CalendarCompromisoAuditorSeguimiento.Visible Then
            Me.CalendarCompromisoAuditorSeguimiento.Visible = False
        Else
            Me.CalendarCompromisoAuditorSeguimiento.Visible = True
        End If
    End Sub

    Protected Sub btnCalendarioCompromisoResponsablesSupervisar_Click(sender As Object, e As EventArgs) Handles btnCalendarioCompromisoResponsablesSupervisar.Click
        ' Shows or hides the supervision commitment-date calendar.
        If Me.CalendarCompromisoResponsablesSupervisar.Visible Then
            Me.CalendarCompromisoResponsablesSupervisar.Visible = False
        Else
            Me.CalendarCompromisoResponsablesSupervisar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Asigna la fecha de compromiso seleccionada del Auditor de Seguimiento y oculta el calendario
    ''' </summary>
    Protected Sub CalendarCompromisoAuditorSeguimiento_SelectionChanged(sender As Object, e As EventArgs) Handles CalendarCompromisoAuditorSeguimiento.SelectionChanged
        Me.txtFechaCompromisoAuditorSeguimiento.Text = CStr(CalendarCompromisoAuditorSeguimiento.SelectedDate)
        CalendarCompromisoAuditorSeguimiento.Visible = False
    End Sub

    Protected Sub CalendarCompromisoResponsablesSupervisar_SelectionChanged(sender As Object, e As EventArgs) Handles CalendarCompromisoResponsablesSupervisar.SelectionChanged
        ' Writes the picked date in the same culture-dependent form as the other calendars, then
        ' closes this one.
        Me.txtFechaCompromisoResponsablesSupervisar.Text = CStr(CalendarCompromisoResponsablesSupervisar.SelectedDate)
        CalendarCompromisoResponsablesSupervisar.Visible = False
    End Sub

    ''' <summary>
    ''' Codigo que recorre todas las filas del grid view para saber si tienen recomendaciones respondidas
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaRecomendacionesSeleccionar_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaRecomendacionesSeleccionar.RowDataBound

        ' Only data rows are handled; header and footer rows are skipped. The hidden lblSi text is
        ' compared with Boolean.TrueString ("True"). A match writes the lblSi resource into
        ' lblRespondido, and anything else, including empty text, writes lblNo.
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblSi As Label = CType(e.Row.FindControl("lblSi"), Label)

            Dim LblIdRecomendacion As Label = CType(e.Row.FindControl("lblRespondido"), Label)
            If lblSi.Text = Boolean.TrueString Then
                LblIdRecomendacion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                LblIdRecomendacion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If

    End Sub

    Protected Sub CalendarCompromisoResponsableImplantar_DayRender(sender As Object, e As DayRenderEventArgs) Handles CalendarCompromisoResponsableImplantar.DayRender
        ' A new Style is built for each rendered day, and weekend cells of the implantation
        ' calendar are drawn in bold red.
        Dim _style As Style = New Style()

        _style.ForeColor = Drawing.Color.Red
        _style.Font.Bold = True

        If e.Day.IsWeekend Then e.Cell.ApplyStyle(_style)

    End Sub

    Protected Sub CalendarCompromisoAuditorSeguimiento_DayRender(sender As Object, e As DayRenderEventArgs) Handles CalendarCompromisoAuditorSeguimiento.DayRender
        ' Same bold red weekend marking for the auditor's calendar.
        Dim _style As Style = New Style()

        _style.ForeColor = Drawing.Color.Red
        _style.Font.Bold = True

        If e.Day.IsWeekend Then e.Cell.ApplyStyle(_style)
    End Sub

    Protected Sub CalendarCompromisoResponsablesSupervisar_DayRender(sender As Object, e As DayRenderEventArgs) Handles CalendarCompromisoResponsablesSupervisar.DayRender
        ' Same bold red weekend marking for the supervision calendar.
        Dim _style As Style = New Style()

        _style.ForeColor = Drawing.Color.Red
        _style.Font.Bold = True

        If e.Day.IsWeekend Then e.Cell.ApplyStyle(_style)
    End Sub

    Protected Sub btnMantenimientoAreas_Click(sender As Object, e As EventArgs) Handles btnMantenimientoAreas.Click
        ' Goes to the area maintenance page, carrying the company, user, page variant id and
        ' study, plus modulo=AR, in the query string. Redirect(url) ends the current response, so
        ' nothing after it runs.
        Response.Redirect("~/Configuracion/ListarAreasOrganizacionales.aspx?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR&idEstudio=" & Request("idEstudio"))

    End Sub

    Protected Sub btnMantenimientocargos_Click(sender As Object, e As EventArgs) Handles btnMantenimientocargos.Click
        ' Goes to the cargo maintenance page with the same query values.
        Response.Redirect("~/Configuracion/ListarCargos.aspx?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR&idEstudio=" & Request("idEstudio"))
    End Sub

    Protected Sub btnMantenimientoFuncionarios_Click(sender As Object, e As EventArgs) Handles btnMantenimientoFuncionarios.Click
        ' Goes to the official maintenance page with the same query values.
        Response.Redirect("~/Configuracion/ListarFuncionario.aspx?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR&idEstudio=" & Request("idEstudio"))
    End Sub

    Protected Sub btnBuscarCargosAreaRI_Click(sender As Object, e As EventArgs) Handles btnBuscarCargosAreaRI.Click

        ' Area search for the implantation tab. A criterion of codigo or descripcion must be
        ' chosen. Otherwise only the choose-a-criterion message is shown and the lists stay as
        ' they are.
        If Not (rblCriterioAreaRI.SelectedValue = "descripcion" Or rblCriterioAreaRI.SelectedValue = "codigo") Then
            lblDebeSeleccionarCriterioAreaRI.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioAreaRI.Visible = True
        Else
            If rblCriterioAreaRI.SelectedValue = "codigo" Then

                ' Codes must pass IsNumeric, so "12" is searched but "12a" shows the invalid-code
                ' message and restores the full area, cargo and official cascade.
                If (IsNumeric(txtCriterioAreaRI.Text)) Then
                    LlenarAreasporid(txtCriterioAreaRI.Text, drpAreaResponsableImplantar, lblNoCargosAreaRI, lblCodigoNoValidoAreaRI, "ResponsablesImplantar")
                    lblCodigoNoValidoAreaRI.Visible = False
                Else
                    lblCodigoNoValidoAreaRI.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoAreaRI.Visible = True
                    lblNoCargosAreaRI.Visible = False
                    CargarAreasResponsablesImplantar()
                    CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                    If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                        CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                    End If

                End If
            ElseIf rblCriterioAreaRI.SelectedValue = "descripcion" Then
                ' A description search passes the implantation controls and the
                ' "ResponsablesImplantar" key, so that LlenarAreasBuscadescripcion reloads this
                ' tab's cascade.
                LlenarAreasBuscadescripcion(txtCriterioAreaRI.Text, drpAreaResponsableImplantar, lblNoCargosAreaRI, lblCodigoNoValidoAreaRI, "ResponsablesImplantar")
            ElseIf rblCriterioAreaRI.SelectedValue = "descripcion" And txtCriterioAreaRI.Text = "" Then
                CargarAreasResponsablesImplantar()
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If

            End If
            ' Reached for any valid criterion, so the choose-a-criterion message disappears even
            ' when the search itself found nothing.
            lblDebeSeleccionarCriterioAreaRI.Visible = False
        End If
 
    End Sub

    ''' <summary>
    ''' Filters the study's areas by code, sent as the third DAO argument. No match shows the
    ''' lblNoExiste text in lblNoAreas and rebuilds the full cascade of the tab named by pestana. A
    ''' match binds only the matching areas into drpArea and reloads the cargos and officials from
    ''' that tab's own area list. The pestana key, not drpArea, decides which cascade reloads, so
    ''' callers must pass a list and key that belong to the same tab.
    ''' </summary>
    Public Sub LlenarAreasporid(Criterio As String, drpArea As DropDownList, lblNoAreas As Label, lblCodigoNoValido As Label, pestana As String)
        Dim areas As LogicaNegocio.DsEstudioArea
        Dim dao As New AccesoDatosImpl.SistemaGestionRiesgos.DaoCaracterizacion
        areas = dao.ConsultarAreasPoridEstudioAndIdEmpresa(CInt(Request("idEstudio")), CInt(Request("idEmpresa")), Criterio, "")


        If areas.Tables(0).Rows.Count = 0 Then
            lblNoAreas.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoAreas.Visible = True
            lblCodigoNoValido.Visible = False
            If pestana = "ResponsablesImplantar" Then
                CargarAreasResponsablesImplantar()
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                CargarAreasResponsablesSupervisarImplantacion()
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If

            End If
        Else
            drpArea.DataSource = areas
            drpArea.DataTextField = "descripcionLista"
            drpArea.DataValueField = "idArea"
            drpArea.DataBind()
            If pestana = "ResponsablesImplantar" Then
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If

            End If

            lblNoAreas.Visible = False
            lblCodigoNoValido.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Same flow as LlenarAreasporid, but the criterion is sent as the description filter, the
    ''' fourth DAO argument, instead of as the code.
    ''' </summary>
    Public Sub LlenarAreasBuscadescripcion(Criterio As String, drpArea As DropDownList, lblNoAreas As Label, lblCodigoNoValido As Label, pestana As String)
        Dim areas As LogicaNegocio.DsEstudioArea
        Dim dao As New AccesoDatosImpl.SistemaGestionRiesgos.DaoCaracterizacion
        areas = dao.ConsultarAreasPoridEstudioAndIdEmpresa(CInt(Request("idEstudio")), CInt(Request("idEmpresa")), "", Criterio)

        If areas.Tables(0).Rows.Count = 0 Then
            lblNoAreas.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoAreas.Visible = True
            lblCodigoNoValido.Visible = False
            If pestana = "ResponsablesImplantar" Then
                CargarAreasResponsablesImplantar()
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                CargarAreasResponsablesSupervisarImplantacion()
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If

            End If
        Else
            drpArea.DataSource = areas
            drpArea.DataTextField = "descripcionLista"
            drpArea.DataValueField = "idArea"
            drpArea.DataBind()
            If pestana = "ResponsablesImplantar" Then
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If

            End If

            lblNoAreas.Visible = False
            lblCodigoNoValido.Visible = False

        End If
    End Sub
    Protected Sub btnBuscarCargosRI_Click(sender As Object, e As EventArgs) Handles btnBuscarCargosRI.Click

        ' Cargo search within the implantation tab's currently selected area, with the same
        ' criterion and numeric checks as the area search. After each search the officials are
        ' reloaded for whichever cargo ends up selected.
        If Not (rblCriterioCargosRI.SelectedValue = "descripcion" Or rblCriterioCargosRI.SelectedValue = "codigo") Then
            lblDebeSeleccionarCriterioCargoRI.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioCargoRI.Visible = True
        Else
            If rblCriterioCargosRI.SelectedValue = "codigo" Then
                If (IsNumeric(txtCriterioCargosRI.Text)) Then
                    ' LlenarCargosporid does not load officials on a match, so the call below
                    ' does. For example, code 7 found in the area leaves only that cargo bound,
                    ' with its officials loaded.
                    LlenarCargosporid(txtCriterioCargosRI.Text, drpCargoResponsableImplantar, lblNoCargosRI, lblCodigoNoValidoCargoRI, "ResponsablesImplantar", drpAreaResponsableImplantar)
                    If Not drpCargoResponsableImplantar.SelectedValue = "" Then
                        CargarFuncionariosResponsablesImplantar(CInt(drpCargoResponsableImplantar.SelectedValue))
                    End If
                    lblCodigoNoValidoCargoRI.Visible = False
                Else
                    lblCodigoNoValidoCargoRI.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoCargoRI.Visible = True
                    lblNoCargosRI.Visible = False
                    CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                    If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                        CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                    End If
                End If

            ElseIf rblCriterioCargosRI.SelectedValue = "descripcion" Then
                ' LlenarCargosBuscadescripcion already loads officials on both outcomes, and this
                ' reloads them for the selected cargo.
                LlenarCargosBuscadescripcion(txtCriterioCargosRI.Text, drpCargoResponsableImplantar, lblNoCargosRI, lblCodigoNoValidoCargoRI, "ResponsablesImplantar", drpAreaResponsableImplantar)
                If Not drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(drpCargoResponsableImplantar.SelectedValue))
                End If

            ElseIf rblCriterioCargosRI.SelectedValue = "descripcion" And txtCriterioCargosRI.Text = "" Then
                CargarCargosResponsablesImplantar(CInt(drpAreaResponsableImplantar.SelectedValue))
                If Not Me.drpCargoResponsableImplantar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(Me.drpCargoResponsableImplantar.SelectedValue))
                End If

            End If
            lblDebeSeleccionarCriterioCargoRI.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Filters the cargos of the area selected in drpAreaSel by description, sent as the third DAO
    ''' argument. A match binds them using the typed dataset's nombreCargo and idCargo column names,
    ''' so results show the plain cargo name rather than the descripcionLista text of the normal
    ''' loader. It then loads officials for the tab named by pestana. No match shows lblNoExiste and
    ''' restores that tab's full cargo list and officials.
    ''' </summary>
    Public Sub LlenarCargosBuscadescripcion(Criterio As String, drpCargoSel As DropDownList, lblNoCargos As Label, lblCodigoNoValido As Label, pestana As String, drpAreaSel As DropDownList)
        Dim cargos As LogicaNegocio.DsCargo
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo
        cargos = dao.ConsultarCargoPoridArea(CInt(drpAreaSel.SelectedValue), "", Criterio)

        If cargos.Tables(0).Rows.Count > 0 Then
            drpCargoSel.DataSource = cargos
            drpCargoSel.DataTextField = cargos.TblCargo.nombreCargoColumn.ColumnName
            drpCargoSel.DataValueField = cargos.TblCargo.idCargoColumn.ColumnName
            drpCargoSel.DataBind()
            If pestana = "ResponsablesImplantar" Then
                If Not drpCargoSel.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(drpCargoSel.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                If Not drpCargoSel.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoSel.SelectedValue))
                End If
            End If
            lblNoCargos.Visible = False
            lblCodigoNoValido.Visible = False
        Else
            lblNoCargos.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoCargos.Visible = True
            lblCodigoNoValido.Visible = False
            If pestana = "ResponsablesImplantar" Then
                CargarCargosResponsablesImplantar(CInt(drpAreaSel.SelectedValue))
                If Not drpCargoSel.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(drpCargoSel.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaSel.SelectedValue))
                If Not drpCargoSel.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoSel.SelectedValue))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Code version of the cargo search, with the criterion sent as the second DAO argument. With
    ''' no match it restores the tab's full cargo list and officials. With a match it binds the
    ''' found cargos with nombreCargo as text but leaves the officials to the caller.
    ''' </summary>
    Public Sub LlenarCargosporid(Criterio As String, drpCargo As DropDownList, lblNoCargos As Label, lblCodigoNoValido As Label, pestana As String, drpAreaSel As DropDownList)

        Dim cargos As LogicaNegocio.DsCargo
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo
        cargos = dao.ConsultarCargoPoridArea(CInt(drpAreaSel.SelectedValue), Criterio, "")

        If cargos.Tables(0).Rows.Count = 0 Then
            lblNoCargos.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoCargos.Visible = True
            lblCodigoNoValido.Visible = False
            If pestana = "ResponsablesImplantar" Then
                CargarCargosResponsablesImplantar(CInt(drpAreaSel.SelectedValue))
                If Not drpCargo.SelectedValue = "" Then
                    CargarFuncionariosResponsablesImplantar(CInt(drpCargo.SelectedValue))
                End If
            ElseIf pestana = "ResponsablesSupervisar" Then
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaSel.SelectedValue))
                If Not drpCargo.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargo.SelectedValue))
                End If
            End If
        Else
            drpCargo.DataSource = cargos
            drpCargo.DataTextField = cargos.TblCargo.nombreCargoColumn.ColumnName
            drpCargo.DataValueField = cargos.TblCargo.idCargoColumn.ColumnName
            drpCargo.DataBind()


            lblNoCargos.Visible = False
            lblCodigoNoValido.Visible = False

        End If
    End Sub

    Protected Sub btnBuscarCargosRS_Click(sender As Object, e As EventArgs) Handles btnBuscarCargosRS.Click

        ' Cargo search for the supervision tab. It follows the same flow as
        ' btnBuscarCargosRI_Click, using the supervision lists and labels and the
        ' "ResponsablesSupervisar" key.
        If Not (rblCriterioCargosRS.SelectedValue = "descripcion" Or rblCriterioCargosRS.SelectedValue = "codigo") Then
            lblDebeSeleccionarCriterioCargoRS.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioCargoRS.Visible = True
        Else
            If rblCriterioCargosRS.SelectedValue = "codigo" Then
                If (IsNumeric(txtCriterioCargosRS.Text)) Then
                    LlenarCargosporid(txtCriterioCargosRS.Text, drpCargoResponsablesSupervisar, lblNoCargosRS, lblCodigoNoValidoCargoRS, "ResponsablesSupervisar", drpAreaResponsablesSupervisar)
                    If Not Me.drpCargoResponsablesSupervisar.SelectedValue = "" Then
                        CargarFuncionariosResponsablesSupervisarImplantacion(CInt(Me.drpCargoResponsablesSupervisar.SelectedValue))
                    End If
                    lblCodigoNoValidoCargoRS.Visible = False
                Else
                    lblCodigoNoValidoCargoRS.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoCargoRS.Visible = True
                    lblNoCargosRS.Visible = False
                    CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                    If Not Me.drpCargoResponsablesSupervisar.SelectedValue = "" Then
                        CargarFuncionariosResponsablesSupervisarImplantacion(CInt(Me.drpCargoResponsablesSupervisar.SelectedValue))
                    End If
                End If

            ElseIf rblCriterioCargosRS.SelectedValue = "descripcion" Then
                LlenarCargosBuscadescripcion(txtCriterioCargosRS.Text, drpCargoResponsablesSupervisar, lblNoCargosRS, lblCodigoNoValidoCargoRS, "ResponsablesSupervisar", drpAreaResponsablesSupervisar)
                If Not drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(drpCargoResponsablesSupervisar.SelectedValue))
                End If

            ElseIf rblCriterioCargosRS.SelectedValue = "descripcion" And txtCriterioCargosRS.Text = "" Then
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not Me.drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(Me.drpCargoResponsablesSupervisar.SelectedValue))
                End If

            End If
            lblDebeSeleccionarCriterioCargoRS.Visible = False
        End If
    End Sub
    Protected Sub btnBuscarCargosAreaRS_Click(sender As Object, e As EventArgs) Handles btnBuscarCargosAreaRS.Click

        ' Area search for the supervision tab, following btnBuscarCargosAreaRI_Click. The
        ' invalid-code path reloads the areas and then the cargos and officials, because the
        ' supervision area loader does not fill cargos itself.
        If Not (rblCriterioAreaRS.SelectedValue = "descripcion" Or rblCriterioAreaRS.SelectedValue = "codigo") Then
            lblDebeSeleccionarCriterioAreaRS.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioAreaRS.Visible = True
        Else

            If rblCriterioAreaRS.SelectedValue = "codigo" Then
                If (IsNumeric(txtCriterioAreaRS.Text)) Then
                    LlenarAreasporid(txtCriterioAreaRS.Text, drpAreaResponsablesSupervisar, lblNoCargosAreaRS, lblCodigoNoValidoAreaRS, "ResponsablesSupervisar")
                    lblCodigoNoValidoAreaRS.Visible = False
                Else
                    lblCodigoNoValidoAreaRS.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoAreaRS.Visible = True
                    lblNoCargosAreaRS.Visible = False
                    CargarAreasResponsablesSupervisarImplantacion()
                    CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                    If Not Me.drpCargoResponsablesSupervisar.SelectedValue = "" Then
                        CargarFuncionariosResponsablesSupervisarImplantacion(CInt(Me.drpCargoResponsablesSupervisar.SelectedValue))
                    End If

                End If
            ElseIf rblCriterioAreaRS.SelectedValue = "descripcion" Then
                ' The "ResponsablesSupervisar" key makes LlenarAreasBuscadescripcion reload the
                ' supervision cascade rather than the implantation one.
                LlenarAreasBuscadescripcion(txtCriterioAreaRS.Text, drpAreaResponsablesSupervisar, lblNoCargosAreaRS, lblCodigoNoValidoAreaRS, "ResponsablesSupervisar")

            ElseIf rblCriterioAreaRS.SelectedValue = "descripcion" And txtCriterioAreaRS.Text = "" Then
                CargarAreasResponsablesSupervisarImplantacion()
                CargarCargosResponsablesSupervisarImplantacion(CInt(drpAreaResponsablesSupervisar.SelectedValue))
                If Not Me.drpCargoResponsablesSupervisar.SelectedValue = "" Then
                    CargarFuncionariosResponsablesSupervisarImplantacion(CInt(Me.drpCargoResponsablesSupervisar.SelectedValue))
                End If

            End If
            lblDebeSeleccionarCriterioAreaRS.Visible = False
        End If
    End Sub
End Class
