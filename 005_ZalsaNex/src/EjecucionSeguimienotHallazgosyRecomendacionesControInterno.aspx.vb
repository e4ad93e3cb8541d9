Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Core.Seguridad
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Data.SqlClient
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Comunes
Partial Public Class EjecucionSeguimienotHallazgosyRecomendacionesControInterno
    Inherits BasePage
    ''' <summary>
    ''' Set from the query string on first load only. Being Shared, each field holds a single value
    ''' for the whole application rather than one per page instance; the methods of this class read
    ''' Request directly and do not read these fields back.
    ''' </summary>
    Public Shared idEmpresa As Integer
    Public Shared idEstudio As Integer
    Public Shared idEstudioCategoria As Integer
    Public Shared actualizarEstado As Boolean
    Dim AreasSinOpinion As Integer = 0
    ''' <summary>
    ''' Count of recommendations without a response for the escenario or site being labelled.
    ''' LlenarDatosEscenarios and LlenarDatosSitiosPrueba reset it to zero after each item, so it
    ''' never carries from one item to the next.
    ''' </summary>
    Dim EscenariosSinTerminar As Integer = 0
    ''' <summary>
    ''' Number of escenarios whose recommendations all have a response; only LlenarDatosEscenarios
    ''' adds to it, the site version leaves it untouched.
    ''' </summary>
    Dim EscenariosTerminados As Integer = 0
    ''' <summary>
    ''' Number of escenarios or sites still open at the current cut date. As an instance field it
    ''' starts at zero on every request, and every call to LlenarDatosEscenarios or
    ''' LlenarDatosSitiosPrueba within that request adds to it; the ValidarEstadosEtapa methods read
    ''' it to decide which menu options to switch.
    ''' </summary>
    Dim FechaSinTerminar As Integer = 0
    'LINCAMIENTO PARA CAMBIAR DE PESTANAS
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The item Value is used both as the tab position and as the view index of the multiview,
        ' so menu items and views must stay in the same order for the right view to show.
        Me.mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = Integer.Parse(e.Item.Value)
        Dim x As Integer = 0
        ' The clicked tab is locked and all others unlocked. Example: Value "1" shows view 1, item
        ' 1 becomes non-selectable, items 0 and 2 become selectable, and cargarGraficas runs once
        ' for each of those two, so twice in all.
        For x = 0 To Me.MenuPestanas.Items.Count - 1
            ' Only the values 0, 1 and 2 lock the clicked item; a tab with any other value would
            ' stay selectable after being clicked.
            If x = CDbl(e.Item.Value) Then
                If CDbl(e.Item.Value) = 0 Then
                    Me.MenuPestanas.Items(x).Selectable = False
                End If
                If CDbl(e.Item.Value) = 1 Then
                    Me.MenuPestanas.Items(x).Selectable = False
                End If
                If CDbl(e.Item.Value) = 2 Then
                    Me.MenuPestanas.Items(x).Selectable = False
                End If
            Else
                Me.MenuPestanas.Items(x).Selectable = True
                ' Runs inside the loop, once per tab that was not clicked, in addition to the call
                ' Page_Load already made for this postback.
                cargarGraficas()
            End If

        Next

    End Sub


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' Select the first tab and give the selected tab a solid black border; this styling is
            ' applied on the first load only.
            MenuPestanas.Items(0).Selected = True 'DESMARCA LA SEGUNDA PESTANA
            'INICIO COLOCACION LINEAS PESTANAS
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If


        ' First-load setup: builds the master page menu, records company and study, then uses the
        ' id parameter to choose the follow-up type and load its data.
        If Not IsPostBack Then


            'MENU 
            Dim menu As EncabezadoAudap = Page.Master
            ' Query string handed to the master menu and breadcrumb; the values are concatenated
            ' exactly as received.
            Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            menu.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))
            menu.RutaPagina(Request("id"), ruta)

            ' Request(...) searches query string, form, cookies and server variables with
            ' case-insensitive keys, so IdEmpresa and idEmpresa return the same value here.
            If Not IsNothing(Request("IdEmpresa")) Then
                ' Implicit string to Integer conversion; a non-numeric value throws here.
                idEmpresa = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(CInt(Request("IdEstudio")))
                ' Save and calendar buttons start hidden; btnNuevaFechaCorte_Click reveals them
                ' and CargarMaximaFechaCorte hides them again.
                btnGuardar.Visible = False
                btnCalendarioCompromisoResponsableImplantar.Visible = False

                'VALIDACION PARA SABER EN QUE ETAPA ESTAMOS
                'Control interno
                If Request("id") = "0404080102" Then
                    lblEtapa.Text = "040405"
                    lblTipoSeguimiento.Text = "CI"
                    menu.RutaPagina("0404080102", ruta)
                    ' Must run before LlenarDatosEscenarios because it fills
                    ' txtFechaCompromisoResponsableImplantar and lblIdFechaCorte, which the list
                    ' queries need. When a cut date exists it already fills the list once, so the
                    ' call that follows fills it a second time.
                    CargarMaximaFechaCorte()
                    LlenarDatosEscenarios()


                    lblSeleccionUnEscenariooSitio.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionUnEscenario"))
                    LllenarEstadisticasRecomendacionesControlInterno()
                    ' Placed after the loading calls because it reads FechaSinTerminar,
                    ' lblFechaNoIngresada and lblFechasinInformacion, all set by them.
                    ValidarEstadosEtapa5()
                    lblTituloMenor1.Text = String.Format(GetGlobalResourceObject("idioma", "EstadisticasConsolidadaEscenario"))
                    ' Control interno uses drpReportes, so the tests report list is hidden; the
                    ' other two modes hide drpReportes instead, matching what
                    ' btnReporteIngresaResultados_Click reads.
                    drpReportesPruebas.Visible = False
                    'PRUEBAS DE CUMPLIMIENTO
                ElseIf Request("id") = "0404080202" Then
                    ' Tests mode (PC): loads sites instead of escenarios and the tests statistics
                    ' grid, then validates with ValidarEstadosEtapa6.
                    lblEtapa.Text = "040406"
                    lblTipoSeguimiento.Text = "PC"
                    menu.RutaPagina("0404080202", ruta)
                    CargarMaximaFechaCorte()
                    lblSeleccionUnEscenariooSitio.Text = String.Format(GetGlobalResourceObject("idioma", "SeleccionSitio"))
                    LlenarDatosSitiosPrueba()
                    LllenarEstadisticasRecomendacionesPruebas()
                    ValidarEstadosEtapa6()
                    lblTituloMenor1.Text = String.Format(GetGlobalResourceObject("idioma", "EstadisticasConsolidadaSitioPrueba"))
                    drpReportes.Visible = False

                ElseIf Request("id") = "0404080302" Then
                    ' PS mode follows the same sequence as PC, only with its own stage code and
                    ' ValidarEstadosEtapa7.
                    lblEtapa.Text = "040407"
                    lblTipoSeguimiento.Text = "PS"
                    menu.RutaPagina("0404080302", ruta)
                    CargarMaximaFechaCorte()
                    lblSeleccionUnEscenariooSitio.Text = String.Format(GetGlobalResourceObject("idioma", "SeleccionSitio"))
                    LlenarDatosSitiosPrueba()
                    LllenarEstadisticasRecomendacionesPruebas()
                    ValidarEstadosEtapa7()
                    lblTituloMenor1.Text = String.Format(GetGlobalResourceObject("idioma", "EstadisticasConsolidadaSitioPrueba"))
                    drpReportes.Visible = False
                End If
                ' When id matches none of the three values, both labels stay empty and
                ' EtapaSeguimiento leaves the title unchanged.
                EtapaSeguimiento(lblTipoSeguimiento.Text)
                CargarMotivosIncumplimiento()
            End If

        End If

        ' These three run on every request, postbacks included, and rely on the label values set
        ' during the first load.
        CargaFechaMinimayMaximaSegunPlan()
        cargarGraficas()
        Permisos()
    End Sub
    ''' <summary>
    ''' Disables creating and saving a cut date for certain user profiles. The session must hold a
    ''' Sesion object, and the profile query must return at least one row for this user and company,
    ''' because row 0 is read without a check.
    ''' </summary>
    Private Sub Permisos()

        Dim daousuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

        Dim ds As DataSet = daousuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        Dim id As Object = ds.Tables(0).Rows(0).Item("idPerfil")

        ' The profile id is an Object, so these comparisons are late-bound; matching any of the
        ' three values disables both buttons.
        If id = Sesion.perfilEnum.Lider_del_equipo OrElse id = Sesion.perfilEnum.Gestor_de_empresa OrElse id = 6 Then
            btnNuevaFechaCorte.Enabled = False
            btnGuardar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the page title from two resource strings joined by " - ", with the second string
    ''' chosen by the follow-up type; any other type leaves the title as it was.
    ''' </summary>
    Sub EtapaSeguimiento(ByVal TipoSeguimiento As String)
        Dim Etapa As String = ""
        If TipoSeguimiento = "CI" Then
            lblResultadosporSitioyamenaza.Text = String.Format(GetGlobalResourceObject("idioma", "Ejecucionseguimiento")) + " - " + String.Format(GetGlobalResourceObject("idioma", "ControlInterno"))
            'PRUEBAS DE CUMPLIMIENTo
        ElseIf TipoSeguimiento = "PC" Then
            lblResultadosporSitioyamenaza.Text = String.Format(GetGlobalResourceObject("idioma", "Ejecucionseguimiento")) + " - " + String.Format(GetGlobalResourceObject("idioma", "PruebasCumplimiento"))
        ElseIf TipoSeguimiento = "PS" Then
            lblResultadosporSitioyamenaza.Text = String.Format(GetGlobalResourceObject("idioma", "Ejecucionseguimiento")) + " - " + String.Format(GetGlobalResourceObject("idioma", "PruebasSustantivas"))
        End If

    End Sub 'end EtapaSeguimiento

   
    'LINEAMIENTO PARA VALIDAR ESTADOS DE LAS ETAPAS
    Sub ValidarEstadosEtapa5()
        ' Opens or closes site-map menu options for the control interno page, depending on whether
        ' the current cut date still has open escenarios.
        Dim daoEstadosEtapas As New audDaoEstadosEtapas
        Dim Ds As DataSet = daoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim daoCarta As New audDaoCartaAuditoria
        ' All four tests use And, which evaluates every operand, so Ds must contain a row even
        ' when an earlier test already fails. Example: FechaSinTerminar 0, both labels "" and
        ' maximo below the page id activates this page's option together with the following code.
        If FechaSinTerminar = 0 And lblFechaNoIngresada.Text = "" And lblFechasinInformacion.Text = "" And Ds.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim Sitemap As SiteMapDao = SiteMapDao.ObtenerInstancia
            Sitemap.ActivarOpcionMenu("0404080102", Request("idEstudio"), True, "040408010302")
        Else
            ' Any open escenario, a missing cut date ("NO") or a cut date without data ("SI")
            ' leads to the same pair of calls, one enabling an option and one disabling another.
            ' If none of these holds and maximo is not below the id, nothing changes.
            If FechaSinTerminar > 0 Then
                Dim SiteMap1 As SiteMapDao = SiteMapDao.ObtenerInstancia
                SiteMap1.ActivarOpcionMenu("0404080101", Request("idEstudio"), True, "0404080102")
                SiteMap1.ActivarOpcionMenu("0404080103", Request("idEstudio"), False, "040408010302")
            Else
                If lblFechaNoIngresada.Text = "NO" Or lblFechasinInformacion.Text = "SI" Then
                    Dim SiteMap1 As SiteMapDao = SiteMapDao.ObtenerInstancia
                    SiteMap1.ActivarOpcionMenu("0404080101", Request("idEstudio"), True, "0404080102")
                    SiteMap1.ActivarOpcionMenu("0404080103", Request("idEstudio"), False, "040408010302")
                End If
            End If
        End If

        'MENU 
        Dim menu As EncabezadoAudap = Page.Master
        ' The menu is rebuilt after the site-map changes so the master page shows the updated
        ' options; on first load Page_Load has already built it once.
        Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        menu.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))

    End Sub

    Sub ValidarEstadosEtapa6()
        ' Same decision as ValidarEstadosEtapa5 with the option codes of the PC page; the three
        ' ValidarEstadosEtapa methods must be changed together to keep behaving alike.
        Dim daoEstadosEtapas As New audDaoEstadosEtapas
        Dim Ds As DataSet = daoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim daoCarta As New audDaoCartaAuditoria
        If FechaSinTerminar = 0 And lblFechaNoIngresada.Text = "" And lblFechasinInformacion.Text = "" And Ds.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim Sitemap As SiteMapDao = SiteMapDao.ObtenerInstancia
            Sitemap.ActivarOpcionMenu("0404080202", Request("idEstudio"), True, "040408020302")

        Else
            If FechaSinTerminar > 0 Then
                Dim SiteMap1 As SiteMapDao = SiteMapDao.ObtenerInstancia
                SiteMap1.ActivarOpcionMenu("0404080201", Request("idEstudio"), True, "0404080202")
                SiteMap1.ActivarOpcionMenu("0404080203", Request("idEstudio"), False, "040408020302")
            Else
                If lblFechaNoIngresada.Text = "NO" Or lblFechasinInformacion.Text = "SI" Then
                    Dim SiteMap1 As SiteMapDao = SiteMapDao.ObtenerInstancia
                    SiteMap1.ActivarOpcionMenu("0404080201", Request("idEstudio"), True, "0404080202")
                    SiteMap1.ActivarOpcionMenu("0404080203", Request("idEstudio"), False, "040408020302")
                End If
            End If
        End If
        'MENU 
        Dim menu As EncabezadoAudap = Page.Master
        Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        menu.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))

    End Sub

    'VALIDAR ESTADOS ETAPA 7
    Sub ValidarEstadosEtapa7()
        ' Same decision as ValidarEstadosEtapa5 with the option codes of the PS page.
        Dim daoEstadosEtapas As New audDaoEstadosEtapas
        Dim Ds As DataSet = daoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim daoCarta As New audDaoCartaAuditoria
        If FechaSinTerminar = 0 And lblFechaNoIngresada.Text = "" And lblFechasinInformacion.Text = "" And Ds.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim Sitemap As SiteMapDao = SiteMapDao.ObtenerInstancia
            Sitemap.ActivarOpcionMenu("0404080302", Request("idEstudio"), True, "040408030302")
        Else
            If FechaSinTerminar > 0 Then
                Dim SiteMap1 As SiteMapDao = SiteMapDao.ObtenerInstancia
                SiteMap1.ActivarOpcionMenu("0404080301", Request("idEstudio"), True, "0404080302")
                SiteMap1.ActivarOpcionMenu("0404080303", Request("idEstudio"), False, "040408030302")
            Else
                If lblFechaNoIngresada.Text = "NO" Or lblFechasinInformacion.Text = "SI" Then
                    Dim SiteMap1 As SiteMapDao = SiteMapDao.ObtenerInstancia
                    SiteMap1.ActivarOpcionMenu("0404080301", Request("idEstudio"), True, "0404080302")
                    SiteMap1.ActivarOpcionMenu("0404080303", Request("idEstudio"), False, "040408030302")
                End If
            End If
        End If
        'MENU 
        Dim menu As EncabezadoAudap = Page.Master
        Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        menu.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))

    End Sub
    Sub cargarGraficas()
        ' The motives chart receives its parameters only once a cut-date id is known; CInt
        ' converts the label text to the report's id.
        If lblIdFechaCorte.Text <> "" Then
            Dim rerporteMotivos As ReporteGraficaMotivosFechaCorte = rvMotivos.Report
            rerporteMotivos.IdEstudio = Request("IdEstudio")
            rerporteMotivos.IdEtapa = lblEtapa.Text
            rerporteMotivos.IdFechaCorte = CInt(lblIdFechaCorte.Text)
            rvMotivos.Visible = True
        End If

        ' Control interno drives rvEstadisticas with one report type, while PC and PS share
        ' rvEstadisticasPruebas with the tests report type; the other viewer is hidden so only one
        ' chart shows at a time.
        If Request("id") = "0404080102" Then

            rvEstadisticasPruebas.Visible = False
            Dim reporte As ReporteGraficaPorcentajesEstadoImplantacion = rvEstadisticas.Report
            reporte.IdEstudio = Request("IdEstudio")
            reporte.TipoSeguimiento = lblTipoSeguimiento.Text
            reporte.TipoResponsabilidad = "RI"
            rvEstadisticas.Visible = True
            'PRUEBAS DE CUMPLIMIENTO
        ElseIf Request("id") = "0404080202" Then
            rvEstadisticas.Visible = False
            Dim reporte As ReporteGraficaPorcentajesEstadoImplantacionPruebas = rvEstadisticasPruebas.Report
            reporte.IdEstudio = Request("IdEstudio")
            reporte.TipoSeguimiento = lblTipoSeguimiento.Text
            reporte.TipoResponsabilidad = "RI"
            rvEstadisticasPruebas.Visible = True
            'PRUEBAS SUSTANTIVAS
        ElseIf Request("id") = "0404080302" Then
            rvEstadisticas.Visible = False
            Dim reporte As ReporteGraficaPorcentajesEstadoImplantacionPruebas = rvEstadisticasPruebas.Report
            reporte.IdEstudio = Request("IdEstudio")
            reporte.TipoSeguimiento = lblTipoSeguimiento.Text
            reporte.TipoResponsabilidad = "RI"
            rvEstadisticasPruebas.Visible = True
        End If
    End Sub


    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ' Reads the study through the service locator and copies study and company names from row
        ' 0, so the study must exist or the Item(0) access fails.
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Builds the escenario dropdown for the current cut date, tags each entry as in progress or
    ''' finished, then fills the grid for the selected escenario. With an empty date box it skips
    ''' all of that and only reloads the motives.
    ''' </summary>
    Private Sub LlenarDatosEscenarios()
        Dim Contador As Integer = 0
        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DaoEjecucionSeguimientoRespuesta As New audDaoEjecucionSeguimiento
        If Me.txtFechaCompromisoResponsableImplantar.Text <> "" Then
            ' CDate parses the box with the current culture; lblIdFechaCorte is passed as its
            ' text.
            Dim ds As DataSet = DaoEjecuacionSeguimiento.ConsultarEscenariosConRecomendacionespendientes(Request("idEstudio"), "RI", Me.lblTipoSeguimiento.Text, CDate(txtFechaCompromisoResponsableImplantar.Text), lblIdFechaCorte.Text)
            If ds.Tables(0).Rows.Count > 0 Then
                drpEscenariosoSitios.DataSource = ds
                ' One extra query per escenario fetches its recommendations at the cut date, so
                ' the cost grows with the number of escenarios.
                For Each Fila As DataRow In ds.Tables(0).Rows
                    Dim DsRespuesta As DataSet = DaoEjecucionSeguimientoRespuesta.ConsultarDatosSeguimiento(Fila("idEscenario"), Request("idEstudio"), "RI", lblTipoSeguimiento.Text, Convert.ToDateTime(txtFechaCompromisoResponsableImplantar.Text), lblIdFechaCorte.Text)

                    For Each filaRespuesta As DataRow In DsRespuesta.Tables(0).Rows
                        'validar que la recomendacion conste de respuesta
                        If DsRespuesta.Tables(0).Rows(Contador)("Respuesta") = 0 Then
                            EscenariosSinTerminar = EscenariosSinTerminar + 1
                        End If
                        Contador = Contador + 1
                    Next
                    If EscenariosSinTerminar > 0 Then
                        ' The row text is changed in the DataSet before DataBind, so the status
                        ' suffix shows up in the dropdown entry.
                        Fila("descripcionLista") = Fila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
                        FechaSinTerminar = FechaSinTerminar + 1
                    Else
                        Fila("descripcionLista") = Fila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
                        EscenariosTerminados = EscenariosTerminados + 1
                    End If

                    ' Both counters go back to zero so the next escenario starts a fresh count.
                    EscenariosSinTerminar = 0
                    Contador = 0
                Next

                ' After DataBind the first entry is selected, so the grid below is filled for the
                ' first escenario; callers that need to keep another selection must restore it
                ' after this method returns.
                drpEscenariosoSitios.DataTextField = "descripcionLista"
                drpEscenariosoSitios.DataValueField = "idEscenario"
                drpEscenariosoSitios.DataBind()

                ' lblEtapa picks which grid query to run even though this method only builds
                ' escenarios.
                If lblEtapa.Text = "040405" Then
                    LlenardatosEjecucionSeguimientoControlInterno(CInt(drpEscenariosoSitios.SelectedValue))
                Else
                    LlenardatosEjecucionSeguimientoPruebas(CInt(drpEscenariosoSitios.SelectedValue))
                End If
                ' Data found: show the panel and report controls, and clear the "SI" flag so the
                ' ValidarEstadosEtapa methods see the date as having data.
                PanelPestanna1.Visible = True
                lblNoFechadecorte.Text = ""
                lblNoFechadecorte.Visible = False
                btnReporteRecomendacionesVencidas.Visible = True
                drpReportesParaEjecucion.Visible = True
                MenuPestanas.Items(0).Enabled = True
                MenuPestanas.Items(0).Selectable = True
                MenuPestanas.Items(0).Selected = True
                lblFechasinInformacion.Text = ""
            Else
                ' No escenarios at this date: hide the panel and reports, show the
                ' NoInfoAfechaCorte message, and set lblFechasinInformacion to "SI", which keeps
                ' the following step closed.
                MenuPestanas.Items(0).Selectable = False
                PanelPestanna1.Visible = False
                lblNoFechadecorte.Text = String.Format(GetGlobalResourceObject("idioma", "NoInfoAfechaCorte"))
                lblNoFechadecorte.Visible = True
                btnReporteRecomendacionesVencidas.Visible = False
                drpReportesParaEjecucion.Visible = False
                MenuPestanas.Items(0).Enabled = True
                MenuPestanas.Items(0).Selectable = True
                MenuPestanas.Items(0).Selected = True
                lblFechasinInformacion.Text = "SI"
            End If
        End If
        ' Motives are reloaded on every call, whether or not a date was entered.
        CargarMotivosIncumplimiento()
    End Sub

    'LINCAMIENTO PARA LLENAR DATOS DE LOS SITIOS DE PRUEBA
    Private Sub LlenarDatosSitiosPrueba()
        ' Site version of LlenarDatosEscenarios: the query also takes the stage code, items are
        ' keyed by idSitioSeleccionado, finished items are not counted, and the report buttons are
        ' left unchanged.
        Dim Contador As Integer = 0
        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DaoEjecucionSeguimientoRespuesta As New audDaoEjecucionSeguimiento
        If Me.txtFechaCompromisoResponsableImplantar.Text <> "" Then
            Dim ds As DataSet = DaoEjecuacionSeguimiento.ConsultarSitiosConRecomendacionespendientes(Request("idEstudio"), "RI", Me.lblTipoSeguimiento.Text, CDate(txtFechaCompromisoResponsableImplantar.Text), lblIdFechaCorte.Text, lblEtapa.Text)
            If ds.Tables(0).Rows.Count > 0 Then
                drpEscenariosoSitios.DataSource = ds
                For Each Fila As DataRow In ds.Tables(0).Rows
                    ' One query per site for its recommendations at the cut date.
                    Dim DsRespuesta As DataSet = DaoEjecucionSeguimientoRespuesta.ConsultarDatosSeguimientoPruebas(Fila("idSitioSeleccionado"), Request("idEstudio"), "RI", lblTipoSeguimiento.Text, Convert.ToDateTime(txtFechaCompromisoResponsableImplantar.Text), lblIdFechaCorte.Text)
                    For Each filaRespuesta As DataRow In DsRespuesta.Tables(0).Rows
                        'validar que la recomendacion conste de respuesta
                        If DsRespuesta.Tables(0).Rows(Contador)("Respuesta") = 0 Then
                            EscenariosSinTerminar = EscenariosSinTerminar + 1
                        End If
                        Contador = Contador + 1
                    Next
                    If EscenariosSinTerminar > 0 Then
                        Fila("descripcionLista") = Fila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
                        FechaSinTerminar = FechaSinTerminar + 1
                    Else
                        Fila("descripcionLista") = Fila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
                    End If
                    EscenariosSinTerminar = 0
                    Contador = 0
                Next

                drpEscenariosoSitios.DataTextField = "descripcionLista"
                ' The same dropdown holds escenario ids or site ids depending on the stage, and
                ' the handlers pass its value on as idEscenario.
                drpEscenariosoSitios.DataValueField = "idSitioSeleccionado"
                drpEscenariosoSitios.DataBind()

                If lblEtapa.Text = "040405" Then
                    LlenardatosEjecucionSeguimientoControlInterno(CInt(drpEscenariosoSitios.SelectedValue))
                Else
                    LlenardatosEjecucionSeguimientoPruebas(CInt(drpEscenariosoSitios.SelectedValue))
                End If
                PanelPestanna1.Visible = True
                lblNoFechadecorte.Text = ""
                lblNoFechadecorte.Visible = False
                MenuPestanas.Items(0).Enabled = True
                MenuPestanas.Items(0).Selectable = True
                MenuPestanas.Items(0).Selected = True
                lblFechasinInformacion.Text = ""
            Else
                MenuPestanas.Items(0).Selectable = False
                PanelPestanna1.Visible = False
                lblNoFechadecorte.Text = String.Format(GetGlobalResourceObject("idioma", "NoInfoAfechaCorte"))
                lblNoFechadecorte.Visible = True
                MenuPestanas.Items(0).Enabled = True
                MenuPestanas.Items(0).Selectable = True
                MenuPestanas.Items(0).Selected = True
                lblFechasinInformacion.Text = "SI"
            End If
        End If

        CargarMotivosIncumplimiento()

    End Sub

    ''' <summary>
    ''' Binds the recommendations of one escenario to the grid. The date box must hold a parseable
    ''' date, and an empty result hides the grid while leaving its earlier data bound.
    ''' </summary>
    Private Sub LlenardatosEjecucionSeguimientoControlInterno(ByVal idEscenario As Integer)
        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        Dim ds As DataSet = DaoEjecuacionSeguimiento.ConsultarDatosSeguimiento(idEscenario, Request("idEstudio"), "RI", lblTipoSeguimiento.Text, Convert.ToDateTime(txtFechaCompromisoResponsableImplantar.Text), lblIdFechaCorte.Text)

        If ds.Tables(0).Rows.Count <= 0 Then
            gvRecomendacionesRespuesta.Visible = False
        Else
            gvRecomendacionesRespuesta.DataSource = ds.Tables(0)
            gvRecomendacionesRespuesta.DataBind()
            gvRecomendacionesRespuesta.Visible = True
        End If
    End Sub
    Private Sub LlenardatosEjecucionSeguimientoPruebas(ByVal idSitioSeleccionado As Integer)
        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        ' Same as the control interno version but queries by selected site.
        Dim ds As DataSet = DaoEjecuacionSeguimiento.ConsultarDatosSeguimientoPruebas(idSitioSeleccionado, Request("idEstudio"), "RI", Me.lblTipoSeguimiento.Text, Convert.ToDateTime(txtFechaCompromisoResponsableImplantar.Text), lblIdFechaCorte.Text)
        If ds.Tables(0).Rows.Count <= 0 Then
            gvRecomendacionesRespuesta.Visible = False
        Else
            gvRecomendacionesRespuesta.DataSource = ds.Tables(0)
            gvRecomendacionesRespuesta.DataBind()
            gvRecomendacionesRespuesta.Visible = True
        End If
    End Sub

    'LINCAMIENTO PARA SELECCIONA LOS ESCENARIOS
    Protected Sub drpEscenariosoSitios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpEscenariosoSitios.SelectedIndexChanged
        ' Reloads only the grid for the newly selected item; the list, statistics and menu stay as
        ' they are.
        If lblEtapa.Text = "040405" Then
            LlenardatosEjecucionSeguimientoControlInterno(CInt(Me.drpEscenariosoSitios.SelectedValue))
        Else
            LlenardatosEjecucionSeguimientoPruebas(CInt(Me.drpEscenariosoSitios.SelectedValue))
        End If
    End Sub

    'LINEAMIENTO PARA LA FECHA DE COMPRIMISO DEL RESPONSABLE DE IMPLEMENTAR DE LAS RECOMENDACIONES
    Protected Sub btnCalendarioCompromisoResponsableImplantar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarioCompromisoResponsableImplantar.Click
        ' Show and hide toggle for the calendar.
        If CalendarCompromisoResponsableImplantar.Visible Then
            CalendarCompromisoResponsableImplantar.Visible = False
        Else
            CalendarCompromisoResponsableImplantar.Visible = True
        End If
    End Sub
    Protected Sub btnNuevaFechaCorte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuevaFechaCorte.Click
        ' Switches to cut-date entry mode; CargarMaximaFechaCorte switches back by hiding save and
        ' calendar and showing this button again.
        btnNuevaFechaCorte.Visible = False
        btnGuardar.Visible = True
        btnCalendarioCompromisoResponsableImplantar.Visible = True
    End Sub
    Protected Sub CalendarCompromisoResponsableImplantar_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarCompromisoResponsableImplantar.SelectionChanged
        ' SelectedDate is turned into text with the current culture; btnGuardar_Click parses it
        ' back with CDate under the same culture.
        txtFechaCompromisoResponsableImplantar.Text = CalendarCompromisoResponsableImplantar.SelectedDate
        CalendarCompromisoResponsableImplantar.Visible = False

    End Sub
    ''' <summary>
    ''' Stores the entered date as a new cut date only when none exists yet or it is later than the
    ''' latest one. Example: latest 15/03 and entered 10/03 show UltimaFechaCorteMayor and save
    ''' nothing. An empty or unparseable box makes CDate throw.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        Dim Ds As DataSet = DaoEjecuacionSeguimiento.ConsultarMaximaFechadeCorte(Request("idEstudio"), lblEtapa.Text)
        If Ds.Tables(0).Rows.Count > 0 Then
            'Si existe una fecha de corte
            If Ds.Tables(0).Rows(0)("MaximaFechaCorte") Is DBNull.Value = False Then
                ' The comparison is strictly greater, so entering the same date as the latest cut
                ' date is also rejected.
                If Ds.Tables(0).Rows(0)("MaximaFechaCorte") < CDate(Me.txtFechaCompromisoResponsableImplantar.Text) Then
                    DaoEjecuacionSeguimiento.GuardarFechadeCorte(Request("idEstudio"), CDate(Me.txtFechaCompromisoResponsableImplantar.Text), "I", lblEtapa.Text)
                    Me.lblFechaCorteultima.Text = ""
                    ' Reloads the new cut date and its id, then fills the list and reruns the
                    ' stage validation so the menu reflects the new date.
                    CargarMaximaFechaCorte()
                    If lblEtapa.Text = "040405" Then
                        LlenarDatosEscenarios()
                        ValidarEstadosEtapa5()
                    ElseIf lblEtapa.Text = "040406" Then
                        LlenarDatosSitiosPrueba()
                        ValidarEstadosEtapa6()
                    ElseIf lblEtapa.Text = "040407" Then
                        LlenarDatosSitiosPrueba()
                        ValidarEstadosEtapa7()
                    End If
                Else
                    Me.lblFechaCorteultima.Text = String.Format(GetGlobalResourceObject("idioma", "UltimaFechaCorteMayor"))
                End If
            ElseIf Ds.Tables(0).Rows(0)("MaximaFechaCorte") Is DBNull.Value = True Then
                'SI NO EXISTE REGISTRAR LA FECHA DE CORTE DEL SISTEMA
                DaoEjecuacionSeguimiento.GuardarFechadeCorte(Request("idEstudio"), CDate(Me.txtFechaCompromisoResponsableImplantar.Text), "I", lblEtapa.Text)
                Me.lblFechaCorteultima.Text = ""

                ' In this branch the list is filled before CargarMaximaFechaCorte, so that first
                ' fill uses the entered date with whatever lblIdFechaCorte held;
                ' CargarMaximaFechaCorte then fills it again with the stored values.
                If lblEtapa.Text = "040405" Then
                    LlenarDatosEscenarios()
                    CargarMaximaFechaCorte()
                    ValidarEstadosEtapa5()
                ElseIf lblEtapa.Text = "040406" Then
                    LlenarDatosSitiosPrueba()
                    CargarMaximaFechaCorte()
                    ValidarEstadosEtapa6()
                ElseIf lblEtapa.Text = "040407" Then
                    LlenarDatosSitiosPrueba()
                    CargarMaximaFechaCorte()
                    ValidarEstadosEtapa7()
                End If
            End If

        ElseIf Ds.Tables(0).Rows.Count = 0 Then
            'SI NO EXISTE REGISTRAR LA FECHA 
            DaoEjecuacionSeguimiento.GuardarFechadeCorte(Request("idEstudio"), CDate(Me.txtFechaCompromisoResponsableImplantar.Text), "I", lblEtapa.Text)
            ' No row at all is handled like a null date: the date is saved, then reloaded and
            ' validated.
            Me.lblFechaCorteultima.Text = ""
            CargarMaximaFechaCorte()
            If lblEtapa.Text = "040405" Then
                LlenarDatosEscenarios()
                ValidarEstadosEtapa5()
            ElseIf lblEtapa.Text = "040406" Then
                LlenarDatosSitiosPrueba()
                ValidarEstadosEtapa6()
            ElseIf lblEtapa.Text = "040407" Then
                LlenarDatosSitiosPrueba()
                ValidarEstadosEtapa7()
            End If

        End If

    End Sub

    'LINEAMIENTO PARA CARGAR LA FECHA MINIMA Y MAXIMA DEL PLAN DE SEGUIMIENTO
    Sub CargaFechaMinimayMaximaSegunPlan()

        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        ' Shows the first and last dates of the follow-up plan. It runs on every request and reads
        ' row 0 without a check, so the query must return a row.
        Dim Ds As DataSet = DaoEjecuacionSeguimiento.ConsultarMaximayMinimaFechaPlanSeguimiento(Request("idEstudio"), "RI", Me.lblTipoSeguimiento.Text)
        lblFechaMinimayMaximadeCorte.Text = String.Format(GetGlobalResourceObject("idioma", "lblFechaMinimayMaximaPlanSeguimiento") & ": " & Ds.Tables(0).Rows(0)("MINFECHA") & " - " & Ds.Tables(0).Rows(0)("MAXFECHA"))
    End Sub

    'LINEAMIENTO PARA CARGAR LA MAXIMA FECHA DE CORTE
    Sub CargarMaximaFechaCorte()
        ' Loads the latest cut date of this stage. When one exists it fills the date box and
        ' lblIdFechaCorte, then the list; otherwise it forces the user onto the second tab to
        ' enter one. In every case it ends in view mode.
        Dim DaoEjecuacionSeguimiento As New audDaoEjecucionSeguimiento
        Dim Ds As DataSet = DaoEjecuacionSeguimiento.ConsultarMaximaFechadeCorte(Request("idEstudio"), lblEtapa.Text)

        If Ds.Tables(0).Rows.Count > 0 Then
            'VALIDAR SI EXISTE UNA FECHA DE CORTE INGRESADA
            If Ds.Tables(0).Rows(0)("MaximaFechaCorte") Is DBNull.Value Then
                'NO REALIZAR NADA HASTA QUE EL USUARIO INGRESE UNA NUEVA FECHA DE CORTE
                Me.PanelPestanna1.Visible = False
                ' No cut date yet: the panel and message are set up so the user can only enter a
                ' date.
                Me.lblNoFechadecorte.Text = String.Format(GetGlobalResourceObject("idioma", "NoExisteFechaCorte"))
                Me.lblNoFechadecorte.Visible = True
                ' Tabs 0 and 2 are disabled and view 1 is shown. lblFechaNoIngresada "NO" tells
                ' the ValidarEstadosEtapa methods that no date exists.
                MenuPestanas.Items(0).Enabled = False
                MenuPestanas.Items(2).Enabled = False
                Me.mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 1
                'MANDAR A LA SEGUNDA PESTAÑA
                MenuPestanas.Items(1).Selected = True
                MenuPestanas.Items(1).Selectable = True
                Me.lblFechaNoIngresada.Text = "NO"
            Else
                ' These two values feed every later query of the request, so they are set before
                ' the list is filled.
                Me.txtFechaCompromisoResponsableImplantar.Text = Ds.Tables(0).Rows(0)("MaximaFechaCorte")
                lblIdFechaCorte.Text = Ds.Tables(0).Rows(0)("idFechaCorte")

                ' Every stage other than control interno, meaning PC and PS, uses sites.
                If Me.lblEtapa.Text = "040405" Then
                    LlenarDatosEscenarios()
                Else
                    LlenarDatosSitiosPrueba()

                End If

                MenuPestanas.Items(0).Enabled = True
                MenuPestanas.Items(0).Selectable = True
                MenuPestanas.Items(0).Selected = True

                MenuPestanas.Items(2).Enabled = True
                MenuPestanas.Items(2).Selectable = True

                Me.mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 0
                ' Clearing the flag marks that a cut date exists.
                Me.lblFechaNoIngresada.Text = ""
            End If
        ElseIf Ds.Tables(0).Rows.Count = 0 Then
            'NO REALIZAR NADA HASTA QUE EL USUARIO INGRESE UNA NUEVA FECHA DE CORTE
            Me.PanelPestanna1.Visible = False
            ' An empty result is treated exactly like a null date.
            Me.lblNoFechadecorte.Text = String.Format(GetGlobalResourceObject("idioma", "NoExisteFechaCorte"))
            Me.lblNoFechadecorte.Visible = True
            MenuPestanas.Items(0).Enabled = False
            MenuPestanas.Items(2).Enabled = False
            Me.mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 1
            'MANDAR A LA SEGUNDA PESTAÑA
            MenuPestanas.Items(1).Selected = True
            MenuPestanas.Items(1).Selectable = True
            Me.lblFechaNoIngresada.Text = "NO"
        End If
        ' Always ends in view mode: save and calendar hidden, new-date button shown.
        Me.btnGuardar.Visible = False
        Me.btnCalendarioCompromisoResponsableImplantar.Visible = False
        Me.btnNuevaFechaCorte.Visible = True
    End Sub
    Protected Sub gvRecomendacionesRespuesta_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvRecomendacionesRespuesta.RowDataBound
        ' Runs for every grid row; only data rows are formatted.
        Dim daoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' The exact text "01/01/1900" in cell 3 is replaced with the lblNo resource text; the
            ' match is on rendered text, so a different date format would not match.
            If CType(e.Row.Cells(3).Text, String) = "01/01/1900" Then
                e.Row.Cells(3).Text = String.Format(GetGlobalResourceObject("idioma", "lblNo"))
            End If

            Dim ValorRespuesta As Label = CType(e.Row.FindControl("lblValorRespuesta"), Label)
            Dim Fila1 As GridViewRow = CType(e.Row.Cells(1).NamingContainer, GridViewRow)
            Dim ddlRespuesta As DropDownList = CType(Fila1.FindControl("drpRespuesta"), DropDownList)

            ' The answer options are queried again for each row, so one query runs per
            ' recommendation shown.
            Dim dsRespuestas As DataSet = daoEjecucionSeguimiento.ConsultarRespuestaEstadoAtencion("")

            ddlRespuesta.DataSource = dsRespuestas
            ddlRespuesta.DataValueField = "idEstadoAtencion"
            ddlRespuesta.DataTextField = "DescripcionEstado"
            ddlRespuesta.DataBind()
            WebCambios.adicionaVacioADropDownSeleccione(ddlRespuesta)
            ' lblValorRespuesta "0" means no answer yet, so the motives link is hidden; any other
            ' value shows it.
            If ValorRespuesta.Text <> "0" Then
                Dim valorMotivo As LinkButton = CType(e.Row.FindControl("lnkAsignarMotivos"), LinkButton)
                valorMotivo.Visible = True
            Else
                Dim valorMotivo As LinkButton = CType(e.Row.FindControl("lnkAsignarMotivos"), LinkButton)
                valorMotivo.Visible = False
            End If

            If ValorRespuesta.Text <> "0" Then
                ' If the stored value is not among the options, the assignment throws and the
                ' empty catch leaves the dropdown on its default item.
                Try
                    ddlRespuesta.SelectedValue = ValorRespuesta.Text

                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a change of answer in a grid row. An empty selection deletes the row's motives and
    ''' response and reloads the page data; any other selection redirects to AsignarMotivosE8 with
    ''' the recommendation, current item, chosen state, type, stage, plan and execution ids.
    ''' </summary>
    Protected Sub drpRespuesta_OnSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim combo As DropDownList = sender
        Dim Fila As GridViewRow = CType(combo.NamingContainer, GridViewRow)
        Dim lblIdRecomendacion As Label = CType(Fila.FindControl("lblIdRecomendacion"), Label)
        Dim lblidPlanResponsables As Label = CType(Fila.FindControl("lblidPlanResponsables"), Label)
        Dim lblIdEjecucionSeguimiento As Label = CType(Fila.FindControl("lblIdEjecucionSeguimiento"), Label)
        Dim DaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim ds As DataSet = DaoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(Request("idEstudio"), lblEtapa.Text)
        If combo.SelectedValue = "" Then
            'SI ES VACIO QUITAR LOS MOTIVOS DEL INCIMPLIMIENTO Y ACTUALIZAR RESPUESTAS
            EliminarMotivosdeIncumplimiento(lblIdEjecucionSeguimiento.Text)
            EliminarRespuesta(lblIdEjecucionSeguimiento.Text)
            Fila.Focus()
            If lblEtapa.Text = "040405" Then
                ' The selected id is kept in lblEscenarioSeleccionado because rebinding the list
                ' resets the selection to the first item; it is written back after each rebind so
                ' the dropdown still shows the item the user was on.
                lblEscenarioSeleccionado.Text = drpEscenariosoSitios.SelectedValue
                LlenardatosEjecucionSeguimientoControlInterno(CInt(lblEscenarioSeleccionado.Text))
                drpEscenariosoSitios.SelectedValue = lblEscenarioSeleccionado.Text
                LllenarEstadisticasRecomendacionesControlInterno()
                LlenarDatosEscenarios()
                drpEscenariosoSitios.SelectedValue = lblEscenarioSeleccionado.Text
                ValidarEstadosEtapa5()
            Else
                lblEscenarioSeleccionado.Text = drpEscenariosoSitios.SelectedValue
                LlenardatosEjecucionSeguimientoPruebas(CInt(lblEscenarioSeleccionado.Text))
                drpEscenariosoSitios.SelectedValue = lblEscenarioSeleccionado.Text
                LllenarEstadisticasRecomendacionesPruebas()
                LlenarDatosSitiosPrueba()
                drpEscenariosoSitios.SelectedValue = lblEscenarioSeleccionado.Text
                ' PC and PS share the loading calls and differ only in which validation runs.
                If lblEtapa.Text = "040406" Then
                    ValidarEstadosEtapa6()
                ElseIf lblEtapa.Text = "040407" Then
                    ValidarEstadosEtapa7()
                End If

            End If
            ' Charts are refreshed after the data changes.
            cargarGraficas()
        Else
            'SI ES DIFERENTE DE VACIO, ES DECIR HA SELECCIONADO MAS DE UNA OPCIO, INDICAR QUE HAN CAMBIADO LAS RESPUESTAS Y MANDARLO 
            'A LAS OPCIOONES DE MOTIVOS
            Response.Redirect("AsignarMotivosE8.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idRecomendacion=" & lblIdRecomendacion.Text & "&idEscenario=" & drpEscenariosoSitios.SelectedValue & "&id=" & Request("id") & "&idEstadoAtencion=" & combo.SelectedValue & "&TipoSeguimiento=" & lblTipoSeguimiento.Text & "&TipoResponsabilidad=RI&E=" & lblEtapa.Text & "&idPlan=" & lblidPlanResponsables.Text & "&lblIdEjecucion=" & lblIdEjecucionSeguimiento.Text)
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-row typed dataset with an empty comment, the plan id, the chosen state and the
    ''' cut-date id, then passes each row to the data layer. CInt throws on non-numeric ids.
    ''' </summary>
    Sub GuardarRespuestaSeleccionada(ByVal idPlanEjecucion As String, ByVal idEstadoAtencion As String, ByVal idFechaCorte As Integer)
        Dim daoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim DsRelacionRespuestaSeguimiento As New DsRespuestasSeguimiento
        Dim contador As Integer = 0
        DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento.AddTblRespuestasSeguimientoRow(DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento.NewTblRespuestasSeguimientoRow)
        DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento.Item(contador).comentario = ""
        DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento.Item(contador).idPlanResponsablesSeguimiento = CInt(idPlanEjecucion)
        DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento.Item(contador).EstadoAtencion = CInt(idEstadoAtencion)
        DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento.Item(contador).idFechaCorte = idFechaCorte
        contador = contador + 1

        Try
            For Each respSeguimiento As DsRespuestasSeguimiento.TblRespuestasSeguimientoRow In DsRelacionRespuestaSeguimiento.TblRespuestasSeguimiento
                daoEjecucionSeguimiento.GuardarRespuestaEstadoAtencion(respSeguimiento)
            Next

        Catch ex As ExceptionLogicaNegocio
            ' Throw without an argument rethrows the same exception with its stack trace intact.
            Throw
        End Try


    End Sub


    Sub EliminarMotivosdeIncumplimiento(ByVal idEjecucionSeguimiento As Integer)
        ' Removes all non-compliance motives attached to one follow-up execution record.
        Dim DaoQuitarMotivoIncumplimiento As audDaoMotivosIncumplimientoSeguimiento = New audDaoMotivosIncumplimientoSeguimiento()


        DaoQuitarMotivoIncumplimiento.QuitarMotivosdeincumplimientopoIdEjecucionSeguimiento(idEjecucionSeguimiento)

    End Sub

    'Eliminar respuesta
    Sub EliminarRespuesta(ByVal idEjecucionSeguimiento As Integer)
        ' The Try only rethrows, so any error from QuitarRespuesta reaches the caller unchanged.
        Try
            Dim daoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
            daoEjecucionSeguimiento.QuitarRespuesta(idEjecucionSeguimiento)
        Catch ex As ExceptionLogicaNegocio
            Throw
        End Try
    End Sub

    Protected Sub gvRecomendacionesRespuesta_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvRecomendacionesRespuesta.RowCommand

        ' CommandSource is assumed to be a LinkButton; the row is reached through its
        ' NamingContainer.
        Dim button As LinkButton = e.CommandSource
        Dim Fila As GridViewRow = CType(button.NamingContainer, GridViewRow)
        Dim valorRespuesta As Label = CType(Fila.FindControl("lblValorRespuesta"), Label)
        Dim lblIdRecomendacion As Label = CType(Fila.FindControl("lblIdRecomendacion"), Label)
        Dim lblidPlanResponsables As Label = CType(Fila.FindControl("lblidPlanResponsables"), Label)
        Try
            ' Only the SELECCIONAR command acts, redirecting with the row's stored answer; unlike
            ' the dropdown handler it adds no lblIdEjecucion parameter. Other commands do nothing.
            Select Case e.CommandName
                Case "SELECCIONAR"
                    Response.Redirect("AsignarMotivosE8.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idRecomendacion=" & lblIdRecomendacion.Text & "&idEscenario=" & drpEscenariosoSitios.SelectedValue & "&id=" & Request("id") & "&idEstadoAtencion=" & valorRespuesta.Text & "&TipoSeguimiento=" & lblTipoSeguimiento.Text & "&TipoResponsabilidad=RI&E=" & lblEtapa.Text & "&idPlan=" & lblidPlanResponsables.Text)

            End Select
        Catch ex As ExceptionLogicaNegocio

        End Try

    End Sub

    ''' <summary>
    ''' Control interno statistics by recommendation state; an empty result hides the grid.
    ''' </summary>
    Private Sub LllenarEstadisticasRecomendacionesControlInterno()
        Dim dao As New audDaoEjecucionSeguimiento
        Dim ds As DataSet = dao.EstadisticaEstadoRecomendaciones(Request("idEstudio"), "RI", lblTipoSeguimiento.Text)
        If ds.Tables(0).Rows.Count <= 0 Then
            gvEstadisticasRecomendaciones.Visible = False
        Else
            gvEstadisticasRecomendaciones.DataSource = ds.Tables(0)
            gvEstadisticasRecomendaciones.DataBind()
            gvEstadisticasRecomendaciones.Visible = True
        End If
    End Sub

    'LINCAMIENTO PARA LLENAR DATOS DEL GRID DE LAS ESTADISTICAS
    Private Sub LllenarEstadisticasRecomendacionesPruebas()
        Dim dao As New audDaoEjecucionSeguimiento
        ' Tests version, which also passes the stage code so PC and PS get their own figures.
        Dim ds As DataSet = dao.EstadisticaEstadoRecomendacionesPruebas(Request("idEstudio"), "RI", lblTipoSeguimiento.Text, lblEtapa.Text)
        If ds.Tables(0).Rows.Count <= 0 Then
            gvEstadisticasRecomendacionesPruebas.Visible = False
        Else
            gvEstadisticasRecomendacionesPruebas.DataSource = ds.Tables(0)
            gvEstadisticasRecomendacionesPruebas.DataBind()
            gvEstadisticasRecomendacionesPruebas.Visible = True
        End If

    End Sub

    'LINCAAMIENTO PARA CAMBIAR EL COLOR DEL XALENDARIO
    Protected Sub CalendarCompromisoResponsableImplantar_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles CalendarCompromisoResponsableImplantar.DayRender
        ' Make weekends red and bold
        Dim myStyle As New Style
        ' A new style is built for every rendered day but applied only to weekend days.
        myStyle.ForeColor = System.Drawing.Color.Red
        myStyle.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(myStyle)
        End If
    End Sub

    Private Sub CargarMotivosIncumplimiento()

        ' Fills the motives grid with each motive's share of the total. Example: counts 3 and 1
        ' give suma 4, so the shares are 75.00 and 25.00. Format rounds to two decimals and CDec
        ' converts back.
        Dim dao As New audDaoMotivosIncumplimientoSeguimiento
        Dim DsCantidadMotivos As DataSet
        If lblIdFechaCorte.Text <> "" Then

            Dim suma As Integer = 0, contador As Integer = 0
            DsCantidadMotivos = dao.ConsultarCantidadMotivosSeguimiento(Me.lblEtapa.Text, Request("idEstudio"), lblIdFechaCorte.Text)
            If DsCantidadMotivos.Tables(0).Rows.Count > 0 Then
                ' Compute sums numeroveces over all rows; the total is computed before the loop
                ' because each percentage needs it.
                suma = suma + CInt(DsCantidadMotivos.Tables(0).Compute("sum(numeroveces)", "").ToString)

                For Each fila As DataRow In DsCantidadMotivos.Tables(0).Rows

                    fila("porcentaje") = CDec(Format(fila("numeroveces") * 100 / suma, "#,##0.00"))

                Next

                gvMotivos.DataSource = DsCantidadMotivos
                gvMotivos.DataBind()
                gvMotivos.Visible = True
                rvMotivos.Visible = True
                ' Tab 2 is enabled only when motives exist for this cut date.
                MenuPestanas.Items(2).Enabled = True
                MenuPestanas.Items(2).Selectable = True
            Else
                ' No motives at this date: grid, chart and tab 2 are all turned off.
                gvMotivos.Visible = False
                rvMotivos.Visible = False
                MenuPestanas.Items(2).Enabled = False
            End If

        Else
            gvMotivos.Visible = False
            rvMotivos.Visible = False
            MenuPestanas.Items(2).Enabled = False
        End If
    End Sub

    'REDIRECCION DE REPORTE DE MOTIVOS POR FECHA DE CORTE
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Passes the current cut-date id so the report shows the motives for this date.
        Response.Redirect("~/Reportes/audEtapa8/ReporteMotivosporFechaCorte.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idFechaCorte=" & lblIdFechaCorte.Text)

    End Sub

    'SE LE MANDA EL PARAMETRO idEmpresa PARA QUE FUNCIONE EL cargarCompañia DE LA PAGINA MASTER, Y ME PASE EL GLOBALID...
    Protected Sub btnReportePestanna2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReportePestanna2.Click
        ' Statistics report by stage: control interno gets the escenario version, the others get
        ' the tests version.
        If lblEtapa.Text = "040405" Then
            Response.Redirect("~/Reportes/audEtapa8/EstadisticasEstadoRecomendaciones.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        Else
            Response.Redirect("~/Reportes/audEtapa8/EstadisticasEstadoRecomendacionesPruebas.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

        End If
    End Sub


    'REDIRECCIONAR A UNO DE LOS REPORTES
    Protected Sub btnReporteIngresaResultados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteIngresaResultados.Click
        ' SelectedValue is a string compared with 2 and 3; any other value matches no case and the
        ' click only posts back.
        If lblEtapa.Text = "040405" Then
            Select Case drpReportes.SelectedValue
                Case 2
                    Response.Redirect("~/Reportes/audEtapa8/ReporteEstadoRecomendacionesporEscenario.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

                    'ESTADO DE RECOMENDACIONES CONSOLIDADO POR AREA
                Case 3
                    Response.Redirect("~/Reportes/audEtapa8/ReporteEstadoRecomendacionesConsolidadoporEscenario.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

            End Select
        Else
            Select Case drpReportesPruebas.SelectedValue
                Case 2
                    Response.Redirect("~/Reportes/audEtapa8/ReporteEstadoRecomendacionesporSitio.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

                    'ESTADO DE RECOMENDACIONES CONSOLIDADO POR AREA
                Case 3
                    Response.Redirect("~/Reportes/audEtapa8/ReporteEstadoRecomendacionesConsolidadoporSitio.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

            End Select
        End If
    End Sub

    Protected Sub btnReporteRecomendacionesVencidas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteRecomendacionesVencidas.Click
        ' Overdue recommendations report: the escenario version for control interno, the site
        ' version for PC and PS.
        If lblEtapa.Text = "040405" Then
            Response.Redirect("~/Reportes/audEtapa8/RecomendacionesVencidasFechaCorteEscenario.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        Else
            Response.Redirect("~/Reportes/audEtapa8/RecomendacionesVencidasFechaCorteSitio.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

        End If

    End Sub

End Class
