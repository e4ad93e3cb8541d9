Imports System.Web
Imports Com.Alvozo.LogicaNegocioImpl.GestorSGR
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.Seguridad
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Comunes.Util
Imports Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
Imports Com.Alvozo.LogicaNegocio.Seguridad

''' <summary>
''' Web page for documenting one threat inside a risk study. On the first request it loads the
''' stored threat record and fills the vulnerability, agent, asset, area, scenario, incident and
''' impact-range grids. Each save button gathers the grids' checkbox and dropdown state into typed
''' datasets and sends them through GuardarDocumentacionAmenaza. Identifiers travel between requests
''' in labels (lblIdEmpresa, lblIdEstudio, lblIdEstudioAmenaza, lblIdAmenaza), because the page
''' object is rebuilt on every request while label text survives postbacks through view state.
''' </summary>
Public Class DocumentarAmenaza
    Inherits BasePage
    ''' <summary>
    ''' Set during a request from lblIdAmenaza. As an ordinary field of the page instance it is lost
    ''' between postbacks, so code that needs the threat id on a later request, such as
    ''' GuardarDocumentacionAmenaza, reads lblIdAmenaza instead.
    ''' </summary>
    Dim idAmenaza As Integer
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' Each menu item's Value is the index of the view it opens in mvDocumentacion, so item "2"
        ' shows the third view. Integer.Parse throws if a Value is not numeric. The success label
        ' is hidden so a message from an earlier save does not linger on another tab.
        mvDocumentacion.ActiveViewIndex = Integer.Parse(e.Item.Value)
        lblExito.Visible = False
    End Sub

    '*************************************************************
    '     Name: ValidarPestana
    '     Entrada: 
    '     Salida:  El estado del menu de pestañas 
    '     Descripción:  habilita las pestañas y los botones de guardar según la documentación existente
    '*************************************************************
    Private Sub ValidarPestana()
        ' The tabs form a chain unlocked by what is already stored. Tab 0 is always open. Tab 1
        ' needs a saved asset. Tab 2 needs a saved vulnerability plus a chosen frequency. Tab 3
        ' needs a saved agent. Tab 4 needs both a saved area and a saved scenario. Tab 5 depends
        ' on the impact grid. Five of these checks run their own database query, so each call
        ' makes several round trips.
        MenuPestanas.Items(0).Selectable = True 'activo
        MenuPestanas.Items(1).Selectable = HayEstudioAmenazaActivo() 'vulnerabilidad
        ' Example: with a vulnerability stored but no frequency value selected in drpFrecuencia,
        ' SelectedValue is "" and the agent tab stays locked even though the vulnerability exists.
        MenuPestanas.Items(2).Selectable = HayEstudioAmenazaVulnerabilidad() And drpFrecuencia.SelectedValue <> "" 'agente
        MenuPestanas.Items(3).Selectable = HayEstudioAmenazaAgente() 'area
        MenuPestanas.Items(4).Selectable = HayEstudioAmenazaArea() And HayEstudioAmenazaEscenario() 'escenario
        ' HayEstudioAmenazaRango reads gvTipoImpacto instead of the database. Its answer therefore
        ' depends on the grid having been bound and its dropdowns preselected before this runs.
        MenuPestanas.Items(5).Selectable = HayEstudioAmenazaRango() 'impacto
        ' Each save button follows a tab's state, with btnGuardarFuente tied to tab 3 and
        ' btnGuardarImpacto to tab 4. Permisos may disable buttons again afterwards, so it must
        ' run after this method, as both Page_Load and GuardarDocumentacionAmenaza do.
        btnGuardaActivo.Enabled = True
        btnGuardarVulnerabilidad.Enabled = MenuPestanas.Items(1).Selectable
        btnGuardarAgente.Enabled = MenuPestanas.Items(2).Selectable
        btnGuardarFuente.Enabled = MenuPestanas.Items(3).Selectable
        btnGuardarImpacto.Enabled = MenuPestanas.Items(4).Selectable
    End Sub

    '*************************************************************
    '     Name: Page_Load
    '     Entrada: 
    '     Salida:  La carga de la información de amenaza
    '     Descripción: Carga la amenza, muestra el menu de amenazas, llena las listas por cada tipo de amenaza
    '*************************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything below runs only on a first request, not on postbacks. On postbacks the
        ' labels, grids and dropdowns keep their values through view state, and the handlers read
        ' the ids back from the labels.
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            ' estudio de amenaza
            lblHayEstudioAmenazaActivo.Text = "N"
            ' These flags start at "N". The RowDataBound handlers switch them to "S" when a bound
            ' row is already linked to this threat. ValidarPestana does not read them; it asks the
            ' database instead.
            lblHayEstudioAmenazaAgente.Text = "N"
            lblHayEstudioAmenazaArea.Text = "N"
            lblHayEstudioAmenazaEscenario.Text = "N"
            lblHayEstudioAmenazaFrecuencia.Text = "N"
            lblHayEstudioAmenazaRango.Text = "N"
            lblHayEstudioAmenazaSegmento.Text = "N"
            lblHayEstudioAmenazaVulnerabilidad.Text = "N"

            'Cargar la info de la amenaza
            If Not IsNothing(Request("IdEmpresa")) Then
                ' Both IdEmpresa and IdEstudioAmenaza are needed to load the documentation. With
                ' only IdEmpresa, the company id is kept, but no grid is bound and the frequency
                ' list stays empty.
                lblIdEmpresa.Text = Request("IdEmpresa")
                If Not IsNothing(Request("IdEstudioAmenaza")) Then
                    lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")
                    ' CargarDocumentacionAmenaza sets lblIdEstudio itself and returns the same
                    ' text, so this assignment agrees with it. It must run before
                    ' obtenerNombreEmpresaAndEstudio, which needs that study id. The query-string
                    ' text is converted to Integer on the way in, so a non-numeric value raises an
                    ' exception.
                    lblIdEstudio.Text = CargarDocumentacionAmenaza(lblIdEstudioAmenaza.Text)
                    obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                End If
            End If

            ' Runs after loading, so the Hay* queries and the impact grid see the threat's stored
            ' documentation.
            ValidarPestana()
            'Cargar la grilla por el query string
            mvDocumentacion.ActiveViewIndex = 0
            ' The idEstudio query value is used only when the threat could not be loaded from
            ' IdEmpresa plus IdEstudioAmenaza. Otherwise the study id read from the stored threat
            ' wins.
            If Not IsNothing(Request("idEstudio")) AndAlso (IsNothing(Request("IdEmpresa")) OrElse IsNothing(Request("IdEstudioAmenaza"))) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If
            ' lblIdAmenaza is filled only by CargarDocumentacionAmenaza, so on a request without a
            ' threat the field keeps its default 0.
            If (lblIdAmenaza.Text <> "") Then idAmenaza = (CInt(lblIdAmenaza.Text))

            'Carga del menú
            Dim menu As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' The query string is handed to the master page menu and breadcrumb.
            ' Request("idUsuario") is appended as received.
            Dim pagina = "?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario")
            ' CInt on both ids requires lblIdEstudio and lblIdEmpresa to hold numbers here; CInt
            ' of empty text throws InvalidCastException. The page therefore needs either a
            ' loadable threat, or idEstudio plus IdEmpresa, in the query string.
            menu.CargarMenu("0404", 6, pagina, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            menu.RutaPagina("04040305", pagina)

            ' Permisos runs last so that its disabling overrides the Enabled values ValidarPestana
            ' has just set.
            Permisos()
        End If
    End Sub

    Private Sub Permisos()
        ' Locks editing in two independent steps: first the study's stage state, then the user's
        ' profile. Both read Rows(0) of the returned table, so each query must return at least one
        ' row or an IndexOutOfRangeException follows. Delete links are hidden only on rows
        ' currently in gvListaIncidentes, which is why callers that rebind that grid call this
        ' method again.
        Dim cierre As New audDaoCierreEtapas
        Dim estados As DataSet = cierre.ConsultarEstadoEtapa(lblIdEstudio.Text)
        ' When column EstadoE5 of the study holds "T", all five save buttons are disabled and
        ' every incident row loses its delete link. The comparison relies on VB's late-bound
        ' equality between the column value and a string.
        If (estados.Tables(0).Rows(0).Item("EstadoE5") = "T") Then
            btnGuardaActivo.Enabled = False
            btnGuardarAgente.Enabled = False
            btnGuardarFuente.Enabled = False
            btnGuardarVulnerabilidad.Enabled = False
            btnGuardarImpacto.Enabled = False
            For Each fila As GridViewRow In gvListaIncidentes.Rows

                CType(fila.FindControl("lnkEliminar"), LinkButton).Visible = False
            Next
        End If
        Dim dao As New DaoUsuario
        ' The user id comes from the session object stored under WebCambios.DATOS_SESION. A
        ' missing session entry casts to Nothing, and reading IdUsuario then throws
        ' NullReferenceException. The last argument, 0, is passed as is.
        Dim perfil As DataSet = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        ' Profiles matching Lider_del_equipo, Gestor_de_empresa or the literal values 17 and 6
        ' lose four save buttons and the delete links. btnGuardaActivo keeps its state, so these
        ' users can still save assets unless the stage check above disabled it.
        Select Case perfil.Tables(0).Rows(0).Item("idPerfil")
            Case Sesion.perfilEnum.Lider_del_equipo, 17, Sesion.perfilEnum.Gestor_de_empresa, 6
                btnGuardarAgente.Enabled = False
                btnGuardarFuente.Enabled = False
                btnGuardarVulnerabilidad.Enabled = False
                btnGuardarImpacto.Enabled = False
                For Each fila As GridViewRow In gvListaIncidentes.Rows

                    CType(fila.FindControl("lnkEliminar"), LinkButton).Visible = False
                Next
        End Select
    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        ' Both labels come from the first row of the study dataset. An unknown study id leaves
        ' TblEstudio empty, and Item(0) then throws. The idEstudio parameter receives label text,
        ' which VB converts to Integer.
        Dim gestor As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = gestor.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio.Item(0).nombreEmpresa
    End Sub

    '*************************************************************
    '     Name: CargarDocumentacionAmenaza
    '     Entrada: idEstudioAmenaza
    '     Salida:  El idEstudio traido a partir del idEstudioAmenaza
    '              Trae toda la documentación para ser editada.
    '     Descripción: Dado los datos de los estudios cargar la información en la grilla 
    '*************************************************************
    Private Function CargarDocumentacionAmenaza(ByVal idEstudioAmenaza As Integer)
        ' Has no declared return type, so it returns Object holding lblIdEstudio.Text. It fills
        ' every part of the page from one threat-study row: header labels, consequence text,
        ' frequency, the five selection grids, the impact grid and the incidents. Any exception is
        ' rethrown, so a failure in any lookup aborts Page_Load.
        Dim ds As DsEstudioAmenaza
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Try
            ' Only row 0 of TblEstudioAmenaza is used. An id with no record leaves the table
            ' empty, and the indexer throws.
            ds = gestor.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
            lblIdEstudio.Text = ds.TblEstudioAmenaza(0).idEstudio
            lblIdAmenaza.Text = ds.TblEstudioAmenaza(0).idAmenaza
            idAmenaza = CInt(lblIdAmenaza.Text)
            ' Example: idAmenaza 12 with description "Fire" shows " : 12 - Fire".
            lblDescripcionAmenaza.Text = " : " & lblIdAmenaza.Text & " - " & ds.TblEstudioAmenaza(0).descripcionAmenaza
            ' consecuenciaOrganizacion may be null in the database. Reading a null typed column
            ' throws StrongTypingException, hence the IsNull check first.
            If Not ds.TblEstudioAmenaza(0).IsconsecuenciaOrganizacionNull Then txtConsecuencia.Text = ds.TblEstudioAmenaza(0).consecuenciaOrganizacion
            ' A stored idFrecuencia of 0 means no frequency chosen. This matches
            ' GuardarDocumentacionAmenaza, which writes 0 when the dropdown value is blank.
            If ds.TblEstudioAmenaza(0).idFrecuencia <> 0 Then
                Try
                    ' Assigned before CargarFrecuencias binds the list further down. A ListControl
                    ' keeps a pending selected value and applies it when DataBind runs. Exceptions
                    ' from this assignment are swallowed and only leave the frequency flag at "N".
                    drpFrecuencia.SelectedValue = ds.TblEstudioAmenaza(0).idFrecuencia
                    lblHayEstudioAmenazaFrecuencia.Text = "S"
                Catch ex As Exception
                End Try

            End If

            'Llenar Vulnerabilidades
            LlenarDatosVulnerabilidades(idEstudioAmenaza, lblIdEmpresa.Text)

            'Llenar Agentes
            LlenarDatosAgentes(idEstudioAmenaza, lblIdEmpresa.Text)

            'Llenar Activos
            LlenarDatosActivos(idEstudioAmenaza, lblIdEmpresa.Text)

            'Llenar Frecuencia
            CargarFrecuencias(lblIdEmpresa.Text)

            'Llenar Rango
            CargarRangos(CInt(lblIdEmpresa.Text))

            'Llenar Area
            LlenarDatosAreas(idEstudioAmenaza, lblIdEstudio.Text)

            'Llenar Escenario
            LlenarDatosEscenarios(idEstudioAmenaza, lblIdEstudio.Text)

            'Llenar Incidentes
            LlenarDatosIncidentes(idEstudioAmenaza)

        Catch ex As Exception
            ' Rethrows the same exception with its original stack trace.
            Throw
        End Try
        ' lblIdEstudio was set from the threat record above, so the caller receives the study that
        ' owns this threat.
        Return lblIdEstudio.Text
    End Function

    '**************************************************************************************
    '   Nombre: LlenarDatosVulnerabilidades
    '   Entrada:  idEstudioAmenaza
    '	Salida: 
    '   Descripcion: llena la grilla que lista las vulnerabilidades y las asocia a la amenaza
    '**************************************************************************************
    Private Sub LlenarDatosVulnerabilidades(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer)
        ' Binds every vulnerability the service returns for the company, together with this
        ' threat's link ids. RowDataBound then ticks the rows already linked. Unlike the search
        ' handlers, it shows the grid even when the result is empty.
        Dim ds As DsEstudioAmenazaVulnerabilidad
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = gestor.ConsultarVulnerabilidadesAmenaza(idEstudioAmenaza, idEmpresa)
        gvListaVulnerabilidades.DataSource = ds
        gvListaVulnerabilidades.DataBind()
        gvListaVulnerabilidades.Visible = True
    End Sub

    '**************************************************************************************
    '   Nombre: gvListaVulnerablidades_RowDataBound
    '   Entrada:  sender source del evento, e Argumentos del evento
    '	Salida: 
    '   Descripcion: Carga los datos del evento 
    '**************************************************************************************
    Protected Sub gvListaVulnerablidades_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaVulnerabilidades.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim chk As CheckBox = CType(e.Row.FindControl("chkVulnerabilidad"), CheckBox)
            ' lblIdAmenazaVulnerabilidad holds the id of the row's link to this threat, or "0"
            ' when unlinked; GuardarVulnerabilidades sends it back as
            ' idEstudioAmenazaVulnerabilidad. A non-zero value ticks the checkbox so the saved
            ' selection shows, and sets the flag to "S". Non-data rows are skipped because they
            ' lack these controls.
            Dim lblIdAmenaza As Label = CType(e.Row.FindControl("lblIdAmenazaVulnerabilidad"), Label)
            If lblIdAmenaza.Text <> "0" Then
                chk.Checked = True
                lblHayEstudioAmenazaVulnerabilidad.Text = "S"
            End If
        End If
    End Sub

    '**************************************************************************************
    '   Nombre: LlenarDatosAgentes
    '   Entrada:  idEstudioAmenaza
    '	Salida: 
    '   Descripcion: llena la grilla que lista los agentes y las asocia a la amenaza
    '**************************************************************************************
    Private Sub LlenarDatosAgentes(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer)
        ' Same pattern as LlenarDatosVulnerabilidades, for agents of the company.
        Dim ds As DsEstudioAmenazaAgente
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = gestor.ConsultarAgentesAmenaza(idEstudioAmenaza, idEmpresa)
        gvListaAgentes.DataSource = ds
        gvListaAgentes.DataBind()
        gvListaAgentes.Visible = True
    End Sub

    '**************************************************************************************
    '   Nombre: gvListaAgentes_RowDataBound
    '   Entrada:  sender source del evento, e Argumentos del evento
    '	Salida: 
    '   Descripcion: Carga los datos del evento 
    '**************************************************************************************
    Protected Sub gvListaAgentes_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAgentes.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim chk As CheckBox = CType(e.Row.FindControl("chkAgente"), CheckBox)
            Dim lblIdAmenaza As Label = CType(e.Row.FindControl("lblIdAmenazaAgente"), Label)
            ' Same rule: a label value other than "0" marks an existing agent link.
            If lblIdAmenaza.Text <> "0" Then
                chk.Checked = True
                lblHayEstudioAmenazaAgente.Text = "S"
            End If
        End If
    End Sub

    '**************************************************************************************
    '   Nombre: gvListaAgentes_RowCommand
    '   Entrada:  sender source del evento, e Argumentos del evento
    '	Salida: 
    '   Descripcion: Evento que redirige a la asociación de segmentos del agente
    '**************************************************************************************
    Protected Sub gvListaAgentes_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAgentes.RowCommand
        Try

            ' CommandArgument carries the row's agent id. The redirect passes the current company,
            ' study and threat ids so the segment page works on the same threat. Response.Redirect
            ' ends the request. Only ExceptionLogicaNegocio is caught here, and it is dropped
            ' without a message.
            If e.CommandName = "VER_SEGMENTO" Then
                Response.Redirect("AsociarSegmentoAmenaza.aspx?IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdAgente=" & e.CommandArgument & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
            End If
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
        End Try
    End Sub

    '**************************************************************************************
    '   Nombre: LlenarDatosActivos
    '   Entrada:  idEstudioAmenaza
    '	Salida: 
    '   Descripcion: llena la grilla que lista los activos impactados y los asocia a la amenaza
    '**************************************************************************************
    Private Sub LlenarDatosActivos(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer)
        Dim ds As Com.Alvozo.LogicaNegocio.DsEstudioAmenazaActivo

        ' For assets, after binding, lblresultadoParcial shows the sum of the rows ticked by
        ' RowDataBound.
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = gestor.ConsultarActivosAmenaza(idEstudioAmenaza, idEmpresa)
        gvListaActivos.DataSource = ds
        gvListaActivos.DataBind()
        gvListaActivos.Visible = True
        ' Runs after DataBind, so ValorActivos sees the checkboxes already set for stored links.
        ' Called before binding, it would sum an empty grid.
        lblresultadoParcial.Text = Format(ValorActivos(), "#,##0.00")
    End Sub

    '**************************************************************************************
    '   Nombre: gvListaActivos_RowDataBound
    '   Entrada:  sender source del evento, e Argumentos del evento
    '	Salida: 
    '   Descripcion: Carga los datos del evento 
    '**************************************************************************************
    Protected Sub gvListaActivos_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaActivos.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim chk As CheckBox = CType(e.Row.FindControl("chkActivo"), CheckBox)
            Dim lblIdAmenaza As Label = CType(e.Row.FindControl("lblIdAmenazaActivo"), Label)
            ' Same rule for assets: a non-zero link id ticks the row.
            If lblIdAmenaza.Text <> "0" Then
                chk.Checked = True
                lblHayEstudioAmenazaActivo.Text = "S"
            End If
        End If
    End Sub

    '**************************************************************************************
    '   Nombre: CargarFrecuencias
    '   Entrada:  idEmpresa
    '	Salida: 
    '   Descripcion: Carga la frecuencia por la empresa
    '**************************************************************************************
    Private Sub CargarFrecuencias(ByVal idEmpresa As Integer)
        ' Binds the company's frequencies, with text from the Frecuencia column and value from
        ' idFrecuencia. WebCambios.adicionaVacioADropDown then adjusts the list. An empty
        ' SelectedValue is what ValidarPestana and btnGuardarVulnerabilidad_Click treat as no
        ' frequency.
        Dim gestor As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsFrecuenciaOcurrencia = gestor.ConsultarFrecuenciaAmenaza(idEmpresa)
        drpFrecuencia.DataSource = ds
        drpFrecuencia.DataTextField = ds.TblFrecuenciaOcurrenciaEmpresa.FrecuenciaColumn.ColumnName
        drpFrecuencia.DataValueField = ds.TblFrecuenciaOcurrenciaEmpresa.idFrecuenciaColumn.ColumnName
        drpFrecuencia.DataBind()
        WebCambios.adicionaVacioADropDown(DirectCast(drpFrecuencia, DropDownList))
    End Sub

    '**************************************************************************************
    '   Nombre: CargarRangos
    '   Entrada: idEmpresa
    '   Salida: 
    '   Descripcion: Carga los tipos de impacto en rango de pérdida de la empresa
    '**************************************************************************************
    Private Sub CargarRangos(ByVal idEmpresa As Integer)
        ' Binding gvTipoImpacto fires gvTipoImpacto_RowDataBound for each row, which fills that
        ' row's criterion dropdown. It then fires gvTipoImpacto_DataBound, which selects the
        ' stored criteria. Both need lblIdEmpresa and lblIdEstudioAmenaza to be set already.
        Dim dao As New DaoTipoImpacto
        Dim ds As DataSet
        ds = dao.TipoImpactoEnRangoPerdida(idEmpresa)
        gvTipoImpacto.DataSource = ds
        gvTipoImpacto.DataBind()

    End Sub

    '**************************************************************************************
    '   Nombre: LlenarDatosAreas
    '   Entrada:  idEstudioAmenaza
    '	Salida: 
    '   Descripcion: llena la grilla que lista las areas y las asocia a la amenaza
    '**************************************************************************************
    Private Sub LlenarDatosAreas(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer)
        Dim ds As DsEstudioAmenazaArea
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Areas are looked up by study rather than by company, unlike vulnerabilities, agents and
        ' assets.
        ds = gestor.ConsultarAreasAmenaza(idEstudioAmenaza, idEstudio)
        gvListaAreas.DataSource = ds
        gvListaAreas.DataBind()
        gvListaAreas.Visible = True
    End Sub

    '**************************************************************************************
    '   Nombre: gvListaAreas_RowDataBound
    '   Entrada:  sender source del evento, e Argumentos del evento
    '	Salida: 
    '   Descripcion: Carga los datos del evento 
    '**************************************************************************************
    Protected Sub gvListaAreas_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAreas.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim chk As CheckBox = CType(e.Row.FindControl("chkArea"), CheckBox)
            Dim lblIdAmenaza As Label = CType(e.Row.FindControl("lblIdAmenazaArea"), Label)
            ' Same rule for areas.
            If lblIdAmenaza.Text <> "0" Then
                chk.Checked = True
                lblHayEstudioAmenazaArea.Text = "S"
            End If
        End If
    End Sub

    '**************************************************************************************
    '   Nombre: LlenarDatosEscenarios
    '   Entrada:  idEstudioAmenaza
    '	Salida: 
    '   Descripcion: llena la grilla que lista los escenarios y los asocia a la amenaza
    '**************************************************************************************
    Private Sub LlenarDatosEscenarios(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer)
        Dim ds As DsEstudioAmenazaEscenario
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Scenarios are also looked up by study.
        ds = gestor.ConsultarEscenariosAmenaza(idEstudioAmenaza, idEstudio)
        gvListaEscenarios.DataSource = ds
        gvListaEscenarios.DataBind()
        gvListaEscenarios.Visible = True
    End Sub

    '**************************************************************************************
    '   Nombre: gvListaEscenarios_RowDataBound
    '   Entrada:  sender source del evento, e Argumentos del evento
    '	Salida: 
    '   Descripcion: Carga los datos del evento 
    '**************************************************************************************
    Protected Sub gvListaEscenarios_RowDataBound(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEscenarios.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim chk As CheckBox = CType(e.Row.FindControl("chkEscenario"), CheckBox)
            Dim lblIdAmenaza As Label = CType(e.Row.FindControl("lblIdAmenazaEscenario"), Label)
            ' Same rule for scenarios.
            If lblIdAmenaza.Text <> "0" Then
                chk.Checked = True
                lblHayEstudioAmenazaEscenario.Text = "S"
            End If
        End If
    End Sub

    '**************************************************************************************
    '   Nombre: LlenarDatosIncidentes
    '   Entrada:  idEstudioAmenaza
    '	Salida: 
    '   Descripcion: llena el gridview que lista los incidentes pertenecientes a una amenaza
    '**************************************************************************************
    Private Sub LlenarDatosIncidentes(ByVal idEstudioAmenaza As Integer)
        Dim ds As DsIncidenteSeguridad
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = gestor.ConsultarIncidentesAmenaza(idEstudioAmenaza)
        ' With no incidents, the grid is hidden and lblCodigoIncidente is shown with whatever text
        ' it already holds, since this method does not set it.
        If (ds.Tables(0).Rows.Count <= 0) Then
            gvListaIncidentes.Visible = False
            lblCodigoIncidente.Visible = True
        Else
            gvListaIncidentes.DataSource = ds
            gvListaIncidentes.DataBind()
            gvListaIncidentes.Visible = True
            lblCodigoIncidente.Visible = False
        End If

    End Sub

    '*************************************************************
    '     Name: gvListaIncidentes_RowCommand
    '     Entrada: Source del Evento, EventArgs del evento
    '     Salida: Selecciona el editor de la pantalla o la elimina
    '     Descripción: Captura el evento de seleccionar o eliminar
    '*************************************************************
    Protected Sub gvListaIncidentes_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaIncidentes.RowCommand
        Dim gestor As ISistemaGestionRiesgosEtapaDos
        Try
            ' CommandArgument holds the row's incident id for both commands.
            If e.CommandName = "EDITAR" Then
                ' Opens the incident editor for that incident with the current ids. The redirect
                ' ends the request, so the ELIMINAR check is not reached.
                Response.Redirect("EditarIncidente.aspx?idIncidenteSeguridad=" & e.CommandArgument & "&IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
            End If
            If e.CommandName = "ELIMINAR" Then
                gestor = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
                ' After deleting, the page redirects to itself with the same ids instead of
                ' rebinding. Page_Load then runs as a fresh request and reloads every grid and the
                ' permissions. Business errors from the deletion are shown in ucErroresLN, and the
                ' redirect is skipped.
                gestor.EliminarIncidenteSeguridad(e.CommandArgument)
                Response.Redirect("DocumentarAmenaza.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    '*************************************************************
    '     Name: GuardarDocumentacionAmenaza
    '     Entrada Tabla representando el título
    '     Salida: Guarda la documentación relacionada al estudio
    '     Descripción: Llena los Dataset con la información para ser guardada
    '*************************************************************
    Private Sub GuardarDocumentacionAmenaza(ByVal Tabla As String)
        ' Shared by every save button. It always sends the threat row and all five child sets
        ' together, whichever tab was used. Tabla is passed to the service and also picks the
        ' success text. Each set is built from the rows its grid currently shows, so a grid
        ' narrowed by a search contributes only its visible rows.
        Dim dsAmenaza As New DsEstudioAmenaza
        Dim dsV As New DsEstudioAmenazaVulnerabilidad
        Dim dsAg As New DsEstudioAmenazaAgente
        Dim dsAct As New DsEstudioAmenazaActivo
        Dim dsArea As New DsEstudioAmenazaArea
        Dim dsEs As New DsEstudioAmenazaEscenario
        ' The stage-two service is called only at the end. By then the impact criteria have
        ' already been written through DaoRangoPerdida, and this method does not undo those writes
        ' if the final save fails.
        Dim gestor As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        dsV = GuardarVulnerabilidades()
        dsAg = GuardarAgentes()
        dsAct = GuardarActivos()
        ' One fresh row carries the threat header; Item(0) below always refers to it.
        dsAmenaza.TblEstudioAmenaza.AddTblEstudioAmenazaRow(dsAmenaza.TblEstudioAmenaza.NewTblEstudioAmenazaRow())
        ' Label texts are assigned to typed columns and converted by VB, so each label must hold a
        ' valid number.
        dsAmenaza.TblEstudioAmenaza.Item(0).idEstudioAmenaza = lblIdEstudioAmenaza.Text
        dsAmenaza.TblEstudioAmenaza.Item(0).idEstudio = lblIdEstudio.Text
        dsAmenaza.TblEstudioAmenaza.Item(0).idAmenaza = lblIdAmenaza.Text
        dsAmenaza.TblEstudioAmenaza.Item(0).idEmpresa = lblIdEmpresa.Text
        dsAmenaza.TblEstudioAmenaza.Item(0).consecuenciaOrganizacion = txtConsecuencia.Text
        ' Ensures idRiesgoInherente is sent as 0 rather than null when the new row has no value.
        If dsAmenaza.TblEstudioAmenaza.Item(0).IsidRiesgoInherenteNull Then
            dsAmenaza.TblEstudioAmenaza.Item(0).idRiesgoInherente = 0 ' sera probabilidad
        End If
        ' With an unbound list (SelectedIndex -1), idFrecuencia is left unset. A blank selection
        ' is stored as 0, which CargarDocumentacionAmenaza later reads as no frequency.
        If drpFrecuencia.SelectedIndex > -1 Then
            If drpFrecuencia.SelectedValue.Trim() <> "" Then
                dsAmenaza.TblEstudioAmenaza.Item(0).idFrecuencia = drpFrecuencia.SelectedValue
            Else
                dsAmenaza.TblEstudioAmenaza.Item(0).idFrecuencia = 0
            End If
        End If


        Dim daoRP As New DaoRangoPerdida
        ' hayCriterio stays True unless the impact-type row whose first cell is "1" has no
        ' criterion chosen. In that case idRango becomes 0 and no criterion rows are written at
        ' all.
        Dim hayCriterio As Boolean = True 'hay Criterio
        Dim filabusqueda As GridViewRow
        For Each filabusqueda In gvTipoImpacto.Rows
            ' Only the row with "1" in its first cell decides, matching btnGuardarImpacto_Click
            ' and HayEstudioAmenazaRango.
            If filabusqueda.Cells(0).Text = "1" Then
                'la primera fila es el rango
                If CType(filabusqueda.FindControl("drpCriterio"), DropDownList).SelectedValue.Trim() = "" Then
                    dsAmenaza.TblEstudioAmenaza.Item(0).idRango = 0 'cuando no hay criterio se pone en 0
                    hayCriterio = False
                End If
            End If
        Next
        Dim dsR As DataSet
        If (hayCriterio) Then
            ' Example: rows for types 1 and 2, with type 1 set to range 5 and type 2 left blank.
            ' Type 1's stored criterion is deleted and replaced by 5. Type 2's stored criterion,
            ' if any, stays untouched, because blank rows are skipped.
            For Each filabusqueda In gvTipoImpacto.Rows
                'Actualiza o inserta informacion de cada una de las fila del Riesgo
                Dim idRangoSeleccionado As String
                idRangoSeleccionado = CType(filabusqueda.FindControl("drpCriterio"), DropDownList).SelectedValue

                If idRangoSeleccionado <> "" Then
                    ' Deleting before inserting keeps one criterion per impact type and threat.
                    ' The "A" argument is the same one gvTipoImpacto_DataBound uses to read the
                    ' criteria back.
                    daoRP.BorrarCriterioImpactoAmenzaEstudio(filabusqueda.Cells(0).Text, lblIdEstudioAmenaza.Text, "A")
                    daoRP.InsertarCriterioImpactoAmenazaEstudio(idRangoSeleccionado, lblIdEstudioAmenaza.Text, "A", 0, 0)
                End If
            Next
            ' After the writes, RangoMayorImpacto derives the chosen range from the stored
            ' criteria. Its first row supplies the threat's idRango and the values saved by
            ' ActualizarRangoSeleccionado. An empty result makes Rows(0) throw.
            dsR = daoRP.RangoMayorImpacto(lblIdEmpresa.Text, lblIdEstudioAmenaza.Text, "A")
            dsAmenaza.TblEstudioAmenaza.Item(0).idRango = dsR.Tables(0).Rows(0).Item("RangoElegido")
            daoRP.ActualizarRangoSeleccionado(lblIdEstudioAmenaza.Text, dsR.Tables(0).Rows(0).Item("idRango"), dsR.Tables(0).Rows(0).Item("RangoElegido"), dsR.Tables(0).Rows(0).Item("valorImpacto"), "A")
        End If
        ' The total of the ticked asset rows at save time, the same figure ValorActivos puts in
        ' lblresultadoParcial.
        dsAmenaza.TblEstudioAmenaza.Item(0).valorTotalActivo = ValorActivos()
        ' Areas and scenarios are collected after the range work. Their grids are read only, so
        ' the order relative to the DAO writes does not change their content.
        dsArea = GuardarAreas()
        dsEs = GuardarEscenarios()
        dsAmenaza.TblEstudioAmenaza.Item(0).idTipoRiesgo = 0 ' sera probabilidad
        Try
            ' Only ExceptionLogicaNegocio is caught. Other exceptions, including those from the
            ' DAO calls above, propagate out of the click handler.
            gestor.GuardarDocumentacionAmenaza(dsAmenaza, dsV, dsAg, dsAct, dsArea, dsEs, Tabla)
            ' Recomputes the tabs from the database now that the save is stored. Permisos then
            ' re-applies locks that ValidarPestana's Enabled assignments would otherwise undo.
            ValidarPestana()
            Permisos()

            Dim blDao As New SiteMapDao
            ' Sets state "T" for this company and study under codes 04040301 and 04040305, then
            ' reloads the master menu so it reflects that state.
            blDao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "04040301", "04040305")

            Dim menu As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim pagina = "?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario")
            menu.CargarMenu("0404", 6, pagina, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            ' The success text joins a global resource with the saved section's local resource,
            ' with " *" removed from that resource text. For "Incidente", the resource text is
            ' appended unchanged.
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            Select Case Tabla
                Case "Activo" : lblExito.Text &= " - " & Replace(Me.GetLocalResourceObject("Activos"), " *", "")
                Case "Vulnerabilidad" : lblExito.Text &= " - " & Replace(Me.GetLocalResourceObject("Vulnerabilidades"), " *", "")
                Case "Agente" : lblExito.Text &= " - " & Replace(Me.GetLocalResourceObject("Agentes"), " *", "")
                Case "Fuente" : lblExito.Text &= " - " & Replace(Me.GetLocalResourceObject("Fuentes"), " *", "")
                Case "Rango" : lblExito.Text &= " - " & Replace(Me.GetLocalResourceObject("Impacto"), " *", "")
                Case "Incidente" : lblExito.Text &= " - " & Me.GetLocalResourceObject("Incidentes")
            End Select
            lblExito.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    '*************************************************************
    '     Name: GuardarVulnerabilidades
    '     Entrada: 
    '     Salida: dsV con la información para guardar
    '     Descripción: Retorna la información de las vulnerabilidades
    '*************************************************************
    Private Function GuardarVulnerabilidades() As DsEstudioAmenazaVulnerabilidad
        ' Builds the vulnerability set for the service. A row is included when ticked or already
        ' linked, so unticking a linked vulnerability still sends it, with seleccionado False and
        ' its link id. Rows neither ticked nor linked are left out.
        Dim dsV As New DsEstudioAmenazaVulnerabilidad
        ' i counts the rows added so far, so Item(i) addresses the row just added. Example: A,
        ' unticked with "0", is skipped. B, ticked with "0", becomes Item(0) with link id 0. C,
        ' unticked with "42", becomes Item(1) with link id 42 and seleccionado False.
        Dim i As Integer = 0
        Dim idAmenazaVulnerabilidad As Integer
        Dim lblIdAmenazaVulnerabilidad As Label
        Dim fila As GridViewRow
        For Each fila In gvListaVulnerabilidades.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = CType(fila.FindControl("chkVulnerabilidad"), CheckBox)
                lblIdAmenazaVulnerabilidad = CType(fila.FindControl("lblIdAmenazaVulnerabilidad"), Label)
                If (chk.Checked) Or (lblIdAmenazaVulnerabilidad.Text <> "0") Then
                    dsV.TblEstudioAmenazaVulnerabilidad.AddTblEstudioAmenazaVulnerabilidadRow(dsV.TblEstudioAmenazaVulnerabilidad.NewTblEstudioAmenazaVulnerabilidadRow)
                    If lblIdAmenazaVulnerabilidad.Text <> "0" Then
                        dsV.TblEstudioAmenazaVulnerabilidad.Item(i).idEstudioAmenazaVulnerabilidad = lblIdAmenazaVulnerabilidad.Text
                    Else
                        dsV.TblEstudioAmenazaVulnerabilidad.Item(i).idEstudioAmenazaVulnerabilidad = 0
                    End If
                    ' Cell 0 holds the vulnerability id as text; CInt throws if it holds anything
                    ' else.
                    idAmenazaVulnerabilidad = CInt(fila.Cells(0).Text)
                    dsV.TblEstudioAmenazaVulnerabilidad.Item(i).idVulnerabilidad = idAmenazaVulnerabilidad
                    dsV.TblEstudioAmenazaVulnerabilidad.Item(i).idEstudioAmenaza = lblIdEstudioAmenaza.Text
                    dsV.TblEstudioAmenazaVulnerabilidad.Item(i).seleccionado = chk.Checked
                    i += 1
                End If
            End If
        Next
        Return dsV
    End Function


    '*************************************************************
    '     Name: GuardarAgentes 
    '     Entrada: 
    '     Salida: dsAg con la información para guardar
    '     Descripción: Retorna la información de los agentes
    '*************************************************************
    Private Function GuardarAgentes() As DsEstudioAmenazaAgente
        ' Same inclusion rule as GuardarVulnerabilidades, applied to agents.
        Dim dsAg As New DsEstudioAmenazaAgente
        Dim i As Integer = 0
        Dim idAmenazaAgente As Integer
        Dim lblIdAmenazaAgente As Label
        Dim fila As GridViewRow
        For Each fila In gvListaAgentes.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = CType(fila.FindControl("chkAgente"), CheckBox)
                lblIdAmenazaAgente = CType(fila.FindControl("lblIdAmenazaAgente"), Label)
                If (chk.Checked) Or (lblIdAmenazaAgente.Text <> "0") Then
                    dsAg.TblEstudioAmenazaAgente.AddTblEstudioAmenazaAgenteRow(dsAg.TblEstudioAmenazaAgente.NewTblEstudioAmenazaAgenteRow)
                    If lblIdAmenazaAgente.Text <> "0" Then
                        dsAg.TblEstudioAmenazaAgente.Item(i).idEstudioAmenazaAgente = lblIdAmenazaAgente.Text
                    Else
                        dsAg.TblEstudioAmenazaAgente.Item(i).idEstudioAmenazaAgente = 0
                    End If
                    idAmenazaAgente = CInt(fila.Cells(0).Text)
                    dsAg.TblEstudioAmenazaAgente.Item(i).idAgente = idAmenazaAgente
                    dsAg.TblEstudioAmenazaAgente.Item(i).idEstudioAmenaza = lblIdEstudioAmenaza.Text
                    dsAg.TblEstudioAmenazaAgente.Item(i).seleccionado = chk.Checked
                    i += 1
                End If
            End If
        Next
        Return dsAg
    End Function

    '*************************************************************
    '     Name: GuardarActivos 
    '     Entrada: 
    '     Salida: dsAct con la información para guardar
    '     Descripción: Retorna la información de los activos
    '*************************************************************
    Private Function GuardarActivos() As DsEstudioAmenazaActivo
        ' Same inclusion rule, applied to assets. Each asset's value is also copied from cell 2.
        Dim dsAct As New DsEstudioAmenazaActivo
        Dim i As Integer = 0
        Dim idActivo As Integer
        Dim lblIdAmenazaActivo As Label
        Dim fila As GridViewRow
        Dim valorActivo As Decimal
        For Each fila In gvListaActivos.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = CType(fila.FindControl("chkActivo"), CheckBox)
                lblIdAmenazaActivo = CType(fila.FindControl("lblIdAmenazaActivo"), Label)
                If (chk.Checked) Or (lblIdAmenazaActivo.Text <> "0") Then
                    dsAct.TblEstudioAmenazaActivo.AddTblEstudioAmenazaActivoRow(dsAct.TblEstudioAmenazaActivo.NewTblEstudioAmenazaActivoRow)
                    If lblIdAmenazaActivo.Text <> "0" Then
                        dsAct.TblEstudioAmenazaActivo.Item(i).idEstudioAmenazaActivo = lblIdAmenazaActivo.Text
                    Else
                        dsAct.TblEstudioAmenazaActivo.Item(i).idEstudioAmenazaActivo = 0
                    End If
                    idActivo = CInt(fila.Cells(0).Text)
                    ' CDec parses cell 2's text under the current culture, so the displayed value
                    ' must be a number in that culture's format.
                    valorActivo = CDec(fila.Cells(2).Text)
                    dsAct.TblEstudioAmenazaActivo.Item(i).idActivo = idActivo
                    dsAct.TblEstudioAmenazaActivo.Item(i).idEstudioAmenaza = lblIdEstudioAmenaza.Text
                    dsAct.TblEstudioAmenazaActivo.Item(i).seleccionado = chk.Checked
                    dsAct.TblEstudioAmenazaActivo.Item(i).valorActivo = valorActivo
                    i += 1
                End If
            End If
        Next
        Return dsAct
    End Function

    '*************************************************************
    '     Name:  cvConsecuencia_ServerValidate
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Informacion de longitud de caracteres
    '     Descripción: realiza la validacion de la longitud
    '*************************************************************
    Protected Sub cvConsecuencia_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvConsecuencia.ServerValidate
        ' Validity compares the text length with txtConsecuencia.MaxLength through WebCambios. The
        ' message is formatted with MaxLength whether or not validation passes.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtConsecuencia.MaxLength)
        cvConsecuencia.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtConsecuencia.MaxLength)
    End Sub

    '*************************************************************
    '     Name: GuardarAreas
    '     Entrada: 
    '     Salida: dsArea con la información para guardar
    '     Descripción: Retorna la información de las areas
    '*************************************************************
    Private Function GuardarAreas() As DsEstudioAmenazaArea
        ' Same inclusion rule for areas. Each row also carries the study-area id from
        ' lblIdEstudioArea, sent as is.
        Dim dsArea As New DsEstudioAmenazaArea
        Dim i As Integer = 0
        Dim idAmenazaArea As Integer
        Dim lblIdAmenazaArea As Label
        Dim lblIdEstudioArea As Label
        Dim fila As GridViewRow
        For Each fila In gvListaAreas.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = CType(fila.FindControl("chkArea"), CheckBox)
                lblIdAmenazaArea = CType(fila.FindControl("lblIdAmenazaArea"), Label)
                lblIdEstudioArea = CType(fila.FindControl("lblIdEstudioArea"), Label)
                If (chk.Checked) Or (lblIdAmenazaArea.Text <> "0") Then
                    dsArea.TblEstudioAmenazaArea.AddTblEstudioAmenazaAreaRow(dsArea.TblEstudioAmenazaArea.NewTblEstudioAmenazaAreaRow)
                    If lblIdAmenazaArea.Text <> "0" Then
                        dsArea.TblEstudioAmenazaArea.Item(i).idEstudioAmenazaArea = lblIdAmenazaArea.Text
                    Else
                        dsArea.TblEstudioAmenazaArea.Item(i).idEstudioAmenazaArea = 0
                    End If

                    idAmenazaArea = CInt(fila.Cells(0).Text)
                    dsArea.TblEstudioAmenazaArea.Item(i).idEstudioArea = lblIdEstudioArea.Text
                    dsArea.TblEstudioAmenazaArea.Item(i).idArea = idAmenazaArea
                    dsArea.TblEstudioAmenazaArea.Item(i).seleccionado = chk.Checked
                    dsArea.TblEstudioAmenazaArea.Item(i).idEstudioAmenaza = lblIdEstudioAmenaza.Text
                    i += 1
                End If
            End If
        Next
        Return dsArea
    End Function

    '*************************************************************
    '     Name: GuardarEscenarios
    '     Entrada: 
    '     Salida: dsEs con la información para guardar
    '     Descripción: Retorna la información de las escenarios
    '*************************************************************
    Private Function GuardarEscenarios() As DsEstudioAmenazaEscenario
        ' Same inclusion rule for scenarios, with the study-scenario id taken from
        ' lblIdEstudioEscenario.
        Dim dsEs As New DsEstudioAmenazaEscenario
        Dim i As Integer = 0
        Dim idAmenazaEscenario As Integer
        Dim lblIdAmenazaEscenario As Label
        Dim lblIdEstudioEscenario As Label
        Dim fila As GridViewRow
        For Each fila In gvListaEscenarios.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = CType(fila.FindControl("chkEscenario"), CheckBox)
                lblIdAmenazaEscenario = CType(fila.FindControl("lblIdAmenazaEscenario"), Label)
                lblIdEstudioEscenario = CType(fila.FindControl("lblIdEstudioEscenario"), Label)
                If (chk.Checked) Or (lblIdAmenazaEscenario.Text <> "0") Then
                    dsEs.TblEstudioAmenazaEscenario.AddTblEstudioAmenazaEscenarioRow(dsEs.TblEstudioAmenazaEscenario.NewTblEstudioAmenazaEscenarioRow)
                    If lblIdAmenazaEscenario.Text <> "0" Then
                        dsEs.TblEstudioAmenazaEscenario.Item(i).idEstudioAmenazaEscenario = lblIdAmenazaEscenario.Text
                    Else
                        dsEs.TblEstudioAmenazaEscenario.Item(i).idEstudioAmenazaEscenario = 0
                    End If
                    idAmenazaEscenario = CInt(fila.Cells(0).Text)
                    dsEs.TblEstudioAmenazaEscenario.Item(i).idEstudioEscenario = lblIdEstudioEscenario.Text
                    dsEs.TblEstudioAmenazaEscenario.Item(i).idEscenario = idAmenazaEscenario
                    dsEs.TblEstudioAmenazaEscenario.Item(i).seleccionado = chk.Checked
                    dsEs.TblEstudioAmenazaEscenario.Item(i).idEstudioAmenaza = lblIdEstudioAmenaza.Text
                    i += 1
                End If
            End If
        Next
        Return dsEs
    End Function

    Protected Sub btnMantenimientoVulnerabilidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoVulnerabilidad.Click
        ' The maintenance buttons go to the catalogue pages and carry the same four ids plus
        ' mod=ar, so the current threat context travels with the user.
        Response.Redirect("../Configuracion/ListarVulnerabilidades.aspx?IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub

    Protected Sub btnMantenimientoAgente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoAgente.Click
        Response.Redirect("../Configuracion/ListarAgenteGenerador.aspx?IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub

    Protected Sub btnMantenimientoActivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoActivo.Click
        Response.Redirect("../Configuracion/ListarActivosImpactados.aspx?IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub

    Protected Sub btnIncidente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIncidente.Click
        ' Opens the incident editor without idIncidenteSeguridad, unlike the EDITAR row command.
        Response.Redirect("EditarIncidente.aspx?IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub

    '*************************************************************
    '     Name: btnBuscar_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: La grilla con los valores de la búsqueda realizada
    '     Descripción: realiza la búsqueda de vulnerabilidades
    '*************************************************************
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarVulnerabilidades.Click
        Dim gestorElementos As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim ds As DsEstudioAmenazaVulnerabilidad

        ' rblCriterio chooses between search by code and search by description. Any other value
        ' leaves the grid as it is.
        If rblCriterio.SelectedValue = "codigo" Then
            Dim idVulnerabilidad As Integer
            ' A code search requires an integer; otherwise the grid is hidden and an invalid-code
            ' message shows. Results replace the grid's rows. Because the save methods read only
            ' bound rows, saving after a search sends just the vulnerabilities found.
            If Integer.TryParse(txtCriterio.Text, idVulnerabilidad) Then
                idVulnerabilidad = txtCriterio.Text
                ds = gestor.ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(lblIdEstudioAmenaza.Text, lblIdEmpresa.Text, idVulnerabilidad)
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaVulnerabilidades.Visible = False
                    lblCodigoVulnerabilidad.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblCodigoVulnerabilidad.Visible = True
                Else
                    ' Binding fires RowDataBound, which ticks rows already linked to the threat.
                    ' Ticks made before the search and not yet saved are lost.
                    gvListaVulnerabilidades.DataSource = ds
                    gvListaVulnerabilidades.DataBind()
                    gvListaVulnerabilidades.Visible = True
                    lblCodigoVulnerabilidad.Visible = False
                End If
            Else
                lblCodigoVulnerabilidad.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoVulnerabilidad.Visible = True
                gvListaVulnerabilidades.Visible = False
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim descripcionVulnerabilidad As [String] = txtCriterio.Text
            ' Description search passes the text as typed, including an empty string.
            ds = gestor.ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(lblIdEstudioAmenaza.Text, lblIdEmpresa.Text, descripcionVulnerabilidad)
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaVulnerabilidades.Visible = False
                lblCodigoVulnerabilidad.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblCodigoVulnerabilidad.Visible = True
            Else
                gvListaVulnerabilidades.DataSource = ds
                gvListaVulnerabilidades.DataBind()
                gvListaVulnerabilidades.Visible = True
                lblCodigoVulnerabilidad.Visible = False
            End If
        End If
        lblExito.Visible = False
    End Sub

    '*************************************************************
    '     Name: btnBuscarAgentes_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: La grilla con los valores de la búsqueda realizada
    '     Descripción: realiza la búsqueda de agentes
    '*************************************************************
    Protected Sub btnBuscarAgentes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarAgentes.Click
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim ds As DsEstudioAmenazaAgente

        ' Same flow as the vulnerability search, applied to agents.
        If rblCriterioAg.SelectedValue = "codigo" Then
            Dim idAgente As Integer
            If Integer.TryParse(txtCriterioAg.Text, idAgente) Then
                idAgente = txtCriterioAg.Text
                ds = gestor.ConsultarAgentesAmenazaParaBusquedaPorIdAgente(lblIdEstudioAmenaza.Text, lblIdEmpresa.Text, idAgente)
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaAgentes.Visible = False
                    lblCodigoAgente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblCodigoAgente.Visible = True
                Else
                    gvListaAgentes.DataSource = ds
                    gvListaAgentes.DataBind()
                    gvListaAgentes.Visible = True
                    lblCodigoAgente.Visible = False
                End If
            Else
                lblCodigoAgente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoAgente.Visible = True
                gvListaAgentes.Visible = False
            End If
        ElseIf rblCriterioAg.SelectedValue = "descripcion" Then
            Dim descripcionAgente As [String] = txtCriterioAg.Text
            ds = gestor.ConsultarAgentesAmenazaParaBusquedaPorDescripcion(lblIdEstudioAmenaza.Text, lblIdEmpresa.Text, descripcionAgente)
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaAgentes.Visible = False
                lblCodigoAgente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblCodigoAgente.Visible = True
            Else
                gvListaAgentes.DataSource = ds
                gvListaAgentes.DataBind()
                gvListaAgentes.Visible = True
                lblCodigoAgente.Visible = False
            End If
        End If

        lblExito.Visible = False
    End Sub

    '*************************************************************
    '     Name: btnBuscarActivos_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: La grilla con los valores de la búsqueda realizada
    '     Descripción: realiza la búsqueda de activos
    '*************************************************************
    Protected Sub btnBuscarActivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarActivos.Click
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        Dim ds As DsEstudioAmenazaActivo = Nothing
        gestor = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        ' Same flow, applied to assets. lblresultadoParcial is not recomputed here, so the shown
        ' total can refer to the earlier rows until lnkTotal or a save refreshes it.
        If rblCriterioAc.SelectedValue = "codigo" Then
            Dim idActivo As Integer
            If Integer.TryParse(txtCriterioAc.Text, idActivo) Then
                idActivo = txtCriterioAc.Text
                ds = gestor.ConsultarActivoAmenazaParaBusquedaPorIdActivo(lblIdEstudioAmenaza.Text, lblIdEmpresa.Text, idActivo)
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaActivos.Visible = False
                    lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblCodigoNoValido.Visible = True
                Else
                    gvListaActivos.DataSource = ds
                    gvListaActivos.DataBind()
                    gvListaActivos.Visible = True
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaActivos.Visible = False
            End If
        ElseIf rblCriterioAc.SelectedValue = "descripcion" Then
            Dim descripcionActivo As [String] = txtCriterioAc.Text
            ds = gestor.ConsultarActivosAmenazaParaBusquedaPorDescripcion(lblIdEstudioAmenaza.Text, lblIdEmpresa.Text, descripcionActivo)
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaActivos.Visible = False
                lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblCodigoNoValido.Visible = True
            Else
                gvListaActivos.DataSource = ds
                gvListaActivos.DataBind()
                gvListaActivos.Visible = True
                lblCodigoNoValido.Visible = False
            End If
        End If

        lblExito.Visible = False
    End Sub

    '*************************************************************
    '     Name: btnBuscarIncidente_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: La grilla con los valores de la búsqueda realizada
    '     Descripción: realiza la búsqueda de incidentes
    '*************************************************************
    Private Sub btnBuscarIncidente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarIncidente.Click
        Dim gestor As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        Dim daoIs As New DaoIncidenteSeguridad
        Dim dsIs As DsIncidenteSeguridad
        gestor = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim gestorIncidente As GestorIncidenteSeguridad = GestorIncidenteSeguridad.getInstance()

        If rblIncidente.SelectedValue = "codigo" Then
            Dim idIncidenteSeguridad As Integer
            If Integer.TryParse(txtCriterioIs.Text, idIncidenteSeguridad) Then
                idIncidenteSeguridad = txtCriterioIs.Text
                ' The typed incident code is the only argument here. lblIdEstudioAmenaza is not
                ' passed in this call, unlike the description search.
                dsIs = gestorIncidente.ConsultarIncidenteSeguridadPoridEstudioAmenaza(idIncidenteSeguridad)
                If dsIs.Tables(0).Rows.Count <= 0 Then
                    gvListaIncidentes.Visible = False
                    lblCodigoIncidente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblCodigoIncidente.Visible = True
                Else
                    gvListaIncidentes.DataSource = dsIs
                    gvListaIncidentes.DataBind()
                    gvListaIncidentes.Visible = True
                    lblCodigoIncidente.Visible = False
                End If
            Else
                lblCodigoIncidente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoIncidente.Visible = True
                gvListaIncidentes.Visible = False
            End If
        ElseIf rblIncidente.SelectedValue = "descripcion" Then
            Dim descripcionIncidente As [String] = txtCriterioIs.Text
            dsIs = daoIs.ConsultarIncidenteSeguridadPorDescripcion(descripcionIncidente, lblIdEstudioAmenaza.Text)
            If dsIs.Tables(0).Rows.Count <= 0 Then
                gvListaIncidentes.Visible = False
                lblCodigoIncidente.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblCodigoIncidente.Visible = True
            Else
                gvListaIncidentes.DataSource = dsIs
                gvListaIncidentes.DataBind()
                gvListaIncidentes.Visible = True
                lblCodigoIncidente.Visible = False
            End If
        End If

        lblExito.Visible = False
        ' Rebinding creates new incident rows with visible delete links, so Permisos runs again to
        ' hide them for locked stages and restricted profiles.
        Permisos()
    End Sub

    '*************************************************************
    '     Name: ValorActivos 
    '     Entrada:  
    '     Salida: valor total de los activos
    '     Descripción: Suma  valores de los activos impactados
    '*************************************************************
    Private Function ValorActivos() As Decimal
        ' Sums cell 2 of every ticked asset row. Example: ticked rows showing 1500 and 250.5 give
        ' 1750.5, which callers format as "1,750.50" under an en-US culture.
        Dim total As Decimal = 0
        Dim valor As Decimal = 0
        For Each fila As GridViewRow In gvListaActivos.Rows
            ' GridView.Rows holds only data rows, so no RowType check is needed before
            ' FindControl.
            If (CType(fila.FindControl("chkActivo"), CheckBox).Checked) Then
                valor = CDec(fila.Cells(2).Text)
                total += valor
            End If
        Next
        Return total
    End Function

    '*************************************************************
    '     Name: lnkTotal_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: 
    '     Descripción: actualiza el control visual con el cálculo de los activos impactados
    '*************************************************************
    Private Sub lnkTotal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkTotal.Click
        ' Lets the user refresh the total after changing ticks without saving.
        lblresultadoParcial.Text = Format(ValorActivos(), "#,##0.00")
    End Sub

    '*************************************************************
    '     Name: gvTipoImpacto_DataBound
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Llena los valores para los tipos de impacto
    '     Descripción: carga la grilla de parametrización de rangos
    '*************************************************************
    Private Sub gvTipoImpacto_DataBound(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvTipoImpacto.DataBound
        Dim daoRP As New DaoRangoPerdida
        Dim dsRangos As DataSet
        Dim drRangos As DataRow
        Dim dg As GridViewRow
        ' Runs once the whole grid is bound, after RowDataBound has filled each row's dropdown. It
        ' then selects the criterion stored for each row's impact type.
        dsRangos = daoRP.ConsultarRangoEnCriterioImpacto(lblIdEstudioAmenaza.Text, "A")
        Dim drpBD As Integer = 0
        For Each dg In gvTipoImpacto.Rows
            For Each drRangos In dsRangos.Tables(0).Rows
                ' Compares the row's first cell with the stored idTipoImpacto using VB's
                ' late-bound equality, and the first match wins. Example: a row showing "2" and a
                ' stored row with idTipoImpacto 2 and idRango 7 gets 7 selected.
                If dg.Cells(0).Text = drRangos("idTipoImpacto") Then
                    CType(dg.FindControl("drpCriterio"), DropDownList).SelectedValue = drRangos("idRango")
                    Exit For
                End If
            Next
        Next

    End Sub

    '*************************************************************
    '     Name: gvTipoImpacto_RowDataBound 
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: 
    '     Descripción: Permite cargar la información de la grilla
    '*************************************************************
    Private Sub gvTipoImpacto_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvTipoImpacto.RowDataBound
        Dim daoTI As New DaoTipoImpacto
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' Each data row queries the criteria available for its impact type (cell 0) in the
            ' company, so binding costs one query per row.
            Dim tabla As DataTable = daoTI.CriterioEnRangoPerdida(lblIdEmpresa.Text, e.Row.Cells(0).Text).Tables(0)
            CType(e.Row.Cells(2).FindControl("drpCriterio"), DropDownList).DataSource = tabla
            CType(e.Row.Cells(2).FindControl("drpCriterio"), DropDownList).DataTextField = "descripcion"
            CType(e.Row.Cells(2).FindControl("drpCriterio"), DropDownList).DataValueField = "idRango"
            CType(e.Row.Cells(2).FindControl("drpCriterio"), DropDownList).DataBind()
            ' WebCambios.adicionaVacioADropDownSeleccione then adjusts the list. A row left at an
            ' empty value is what the save code treats as no criterion.
            WebCambios.adicionaVacioADropDownSeleccione(DirectCast(e.Row.Cells(2).FindControl("drpCriterio"), DropDownList))
        End If
    End Sub

    '*************************************************************
    '     Name: btnGuardaActivo_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Guarda la información de activos
    '     Descripción: Guarda la información inserta
    '*************************************************************
    Protected Sub btnGuardaActivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardaActivo.Click
        ' Each save handler first hides old errors and success text, then checks for at least one
        ' ticked row. lblFalta shows the missing-item message only when that check fails.
        ucErroresLN.Visible = False
        Dim hayActivos As Boolean = False
        For Each fila As GridViewRow In gvListaActivos.Rows
            If (CType(fila.FindControl("chkActivo"), CheckBox).Checked) Then
                hayActivos = True
                Exit For
            End If
        Next
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinActivoImpactado"), String)
        lblFalta.Visible = Not hayActivos
        If hayActivos Then
            ' The total is refreshed before saving so that lblresultadoParcial matches the
            ' valorTotalActivo sent.
            lblresultadoParcial.Text = Format(ValorActivos(), "#,##0.00")
            GuardarDocumentacionAmenaza("Activo")
        End If
    End Sub

    '*************************************************************
    '     Name: btnGuardarVulnerabilidad_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Guarda la información de vulnerabilidades
    '     Descripción: Guarda la información inserta
    '*************************************************************
    Protected Sub btnGuardarVulnerabilidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarVulnerabilidad.Click
        ucErroresLN.Visible = False
        Dim hayVulnerabilidad As Boolean = False
        For Each fila As GridViewRow In gvListaVulnerabilidades.Rows
            If (CType(fila.FindControl("chkVulnerabilidad"), CheckBox).Checked) Then
                hayVulnerabilidad = True
                Exit For
            End If
        Next
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinVulnerabilidad"), String)
        lblFalta.Visible = Not hayVulnerabilidad
        If Not hayVulnerabilidad Then Exit Sub
        ' The second check reuses lblFalta and overwrites the first message. Once a vulnerability
        ' is ticked, only a missing frequency is reported.
        hayVulnerabilidad = drpFrecuencia.SelectedValue <> ""
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinFrecuencia"), String)
        lblFalta.Visible = Not hayVulnerabilidad
        If hayVulnerabilidad Then
            GuardarDocumentacionAmenaza("Vulnerabilidad")
        End If
    End Sub

    '*************************************************************
    '     Name: btnGuardaAgente_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Guarda la información de agentes
    '     Descripción: Guarda la información inserta
    '*************************************************************
    Protected Sub btnGuardaAgente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarAgente.Click
        ucErroresLN.Visible = False
        ' Agents need one ticked row before saving.
        Dim hayAgente As Boolean = False
        For Each fila As GridViewRow In gvListaAgentes.Rows
            If (CType(fila.FindControl("chkAgente"), CheckBox).Checked) Then
                hayAgente = True
                Exit For
            End If
        Next
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinAgente"), String)
        lblFalta.Visible = Not hayAgente
        If hayAgente Then
            GuardarDocumentacionAmenaza("Agente")
        End If
    End Sub

    '*************************************************************
    '     Name: btnGuardarFuente_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Guarda la información de fuente
    '     Descripción: Guarda la información inserta
    '*************************************************************
    Protected Sub btnGuardarFuente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarFuente.Click
        ucErroresLN.Visible = False
        Dim hayArea As Boolean = False
        For Each fila As GridViewRow In gvListaAreas.Rows
            If (CType(fila.FindControl("chkArea"), CheckBox).Checked) Then
                hayArea = True
                Exit For
            End If
        Next
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinArea"), String)
        lblFalta.Visible = Not hayArea
        If Not hayArea Then Exit Sub
        ' Areas and scenarios are saved together under "Fuente". Both need a ticked row, checked
        ' in that order, so a missing area is reported before a missing scenario.
        Dim hayEscenario As Boolean = False
        For Each fila As GridViewRow In gvListaEscenarios.Rows
            If (CType(fila.FindControl("chkEscenario"), CheckBox).Checked) Then
                hayEscenario = True
                Exit For
            End If
        Next
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinEscenario"), String)
        lblFalta.Visible = Not hayEscenario
        If hayEscenario Then
            GuardarDocumentacionAmenaza("Fuente")
        End If

    End Sub

    '*************************************************************
    '     Name: btnGuardarImpacto_Click
    '     Entrada: source origen del evento, Argumentos del evento    
    '     Salida: Guarda la información de impacto
    '     Descripción: Guarda la información inserta
    '*************************************************************
    Protected Sub btnGuardarImpacto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarImpacto.Click
        ucErroresLN.Visible = False
        Dim hayRango As Boolean = False
        For Each fila As GridViewRow In gvTipoImpacto.Rows
            ' Only the impact-type row with "1" in its first cell must have a criterion. Other
            ' rows may stay blank and are skipped when saving.
            If (fila.Cells(0).Text = "1") AndAlso (CType(fila.FindControl("drpCriterio"), DropDownList).SelectedValue.Trim() <> "") Then
                hayRango = True
                Exit For
            End If
        Next
        lblExito.Visible = False
        lblFalta.Text = CType(Me.GetLocalResourceObject("DocumentacionSinRango"), String)
        lblFalta.Visible = Not hayRango
        If hayRango Then
            GuardarDocumentacionAmenaza("Rango")
        End If
    End Sub

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaActivo
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que hay activos impactados
    '**************************************************************************************
    Private Function HayEstudioAmenazaActivo() As Boolean
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ' True when the query returns any row for this threat. A result with no table counts as
        ' False.
        ds = dao.ConsultarActivoEnEstudioAmenaza(lblIdEstudioAmenaza.Text)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaAgente
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que hay Agente generador
    '**************************************************************************************
    Private Function HayEstudioAmenazaAgente() As Boolean
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ' Same check for linked agents.
        ds = dao.ConsultarAgenteEnEstudioAmenaza(lblIdEstudioAmenaza.Text)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaArea
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que hay Area generadora
    '**************************************************************************************
    Private Function HayEstudioAmenazaArea() As Boolean
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ' Same check for linked areas.
        ds = dao.ConsultarAreaEnEstudioAmenaza(lblIdEstudioAmenaza.Text)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaEscenario
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que hay Escenario materializador
    '**************************************************************************************
    Private Function HayEstudioAmenazaEscenario() As Boolean
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ' Same check for linked scenarios.
        ds = dao.ConsultarEscenarioEnEstudioAmenaza(lblIdEstudioAmenaza.Text)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaSegmento
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que hay segmento
    '**************************************************************************************
    Private Function HayEstudioAmenazaSegmento() As Boolean
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ' Same check for linked segments.
        ds = dao.ConsultarSegmentoEnEstudioAmenaza(lblIdEstudioAmenaza.Text)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaVulnerabilidad
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que hay vulnerabilidades
    '**************************************************************************************
    Private Function HayEstudioAmenazaVulnerabilidad() As Boolean
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ' Same check for linked vulnerabilities.
        ds = dao.ConsultarVulnerabilidadEnEstudioAmenaza(lblIdEstudioAmenaza.Text)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    '**************************************************************************************
    '   Nombre: HayEstudioAmenazaRango
    '   Entrada:  
    '	Salida: True o False
    '   Descripcion: Verifica que se ha definido el rango
    '**************************************************************************************
    Private Function HayEstudioAmenazaRango() As Boolean
        ' Starts True, so an unbound or empty impact grid reports a defined range. It turns False
        ' only when the row with "1" in its first cell has a blank criterion.
        Dim hayRango As Boolean = True
        For Each fila As GridViewRow In gvTipoImpacto.Rows
            If (fila.Cells(0).Text = "1") AndAlso (CType(fila.FindControl("drpCriterio"), DropDownList).SelectedValue.Trim() = "") Then
                hayRango = False
                Exit For
            End If
        Next
        Return hayRango
    End Function
End Class
