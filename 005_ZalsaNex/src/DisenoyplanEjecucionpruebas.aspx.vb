Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Imports Im = Com.Alvozo.LogicaNegocio
Imports AccesoDatosConfiguracionEmpresa = Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports AccesoDatosAccesoEstudios = Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Partial Public Class DisenoyplanEjecucionpruebas
    Inherits BasePage
    ''' <summary>
    ''' Count of techniques found without a finished plan during the current request. Page instances
    ''' are rebuilt on each request, so this starts at 0 every time. CargarTecnica adds 1 per
    ''' unfinished technique, and ValidarEstados adds 2 whenever lblTecnicasSinterminar holds "2".
    ''' Only the difference between 0 and more than 0 is ever tested, so the exact total does not
    ''' matter.
    ''' </summary>
    Private TecnicasSinterminar As Integer = 0
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' Each menu item's Value must be a numeric string that names the index of a view in
        ' mvDisennoyPlanPruebas. Integer.Parse throws on anything else.
        mvDisennoyPlanPruebas.ActiveViewIndex = Integer.Parse(e.Item.Value)

        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            ' Compares the Integer i with the String Value by implicit conversion. For example,
            ' clicking the item whose Value is "1" makes only item 1 non-selectable.
            If i = e.Item.Value Then
                ' The three branches have the same effect, so the clicked tab becomes
                ' non-selectable when its value is 0, 1 or 2. Any other value leaves it as it was.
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
                ' This branch runs once for each tab that was not clicked, so with three tabs the
                ' messages, search criteria and position list are reset and rebound twice per
                ' click.
                MenuPestanas.Items(i).Selectable = True
                lblExito.Visible = False
                rblCriterio.ClearSelection()
                txtCriterio.Text = ""
                lblCodigoNoValido.Visible = False
                llenarCargosdePersonal()

            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The tab border styling is set only on the first request. View state keeps it for later
        ' postbacks.
        If Not Page.IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            Me.MenuPestanas.StaticSelectedStyle.BorderColor = System.Drawing.Color.Black
            Me.MenuPestanas.DynamicSelectedStyle.BorderColor = System.Drawing.Color.Black
            Me.MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            Me.MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If
        If Not IsPostBack Then
            ' The company and study ids are copied into labels so later postbacks can read them
            ' from the labels. Most other methods still read them straight from the query string.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The label text is converted to Integer for this call, so it must hold a numeric
            ' study id.
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)


            Dim site As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            ' The same query string (company, user, study) is passed to the master page for its
            ' menu and its breadcrumb route.
            Dim fqParams As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            site.CargarMenu("0404", 6, fqParams, lblIdEstudio.Text, lblIdEmpresa.Text)

            ' The " *" suffix is appended to the localized captions of all three tabs.
            MenuPestanas.Items(0).Text = String.Format(GetGlobalResourceObject("idioma", "Disenno")) & " *"
            MenuPestanas.Items(1).Text = String.Format(GetGlobalResourceObject("idioma", "Recursos")) & " *"
            MenuPestanas.Items(2).Text = String.Format(GetGlobalResourceObject("idioma", "Planeacion")) & " *"
            ' CargarTecnica must run before anything reads drpTecnicasVerificacion.SelectedValue.
            ' Binding the list makes its first technique the current one for every loader called
            ' below.
            CargarTecnica()
            ' Strings.Left returns an empty string when "id" is absent, so a missing id falls to
            ' the Else branch. The prefix picks which grid is loaded, which captions are shown and
            ' which breadcrumb code is used.
            If Left(Request("id"), 6) = "040406" Then

                CargarControlesaVerificar()
                lblpruebacumplimiento.Text = String.Format(GetGlobalResourceObject("menu", "m040406"))
                lblControlesVerificar.Text = String.Format(GetGlobalResourceObject("idioma", "ControlesVerificar"))
                site.RutaPagina("0404060105", fqParams)

            Else
                CargarDatosaVerificar()
                lblpruebacumplimiento.Text = String.Format(GetGlobalResourceObject("menu", "m040407"))
                lblControlesVerificar.Text = String.Format(GetGlobalResourceObject("idioma", "Cifrasverificar"))
                site.RutaPagina("0404070105", fqParams)

            End If
            ' These load design, resources, planning and references for the technique now
            ' selected. Each loader reads the dropdown itself, so they must follow CargarTecnica.
            LenardatosdeDisenoPruebasCumplimiento()
            LlenarDatosReferenciasPlanEjecucion()
            LlenarEjecutadopor()
            LlenarRevisadopor()

            ValidarEstados()
        End If
        ' Permissions and the to-do indicator are rechecked on every request, postbacks included,
        ' and not only on first load.
        validarPermisos()

        ValidarsiExistenToDos()
    End Sub
    Sub validarPermisos()

        Dim AcesoEtapasauditar As New audDaoCierreEtapas
        Dim DatosEstado As DataSet = AcesoEtapasauditar.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim dsPerfil As DataSet
        Dim daoUsuario As New AccesoDatosConfiguracionEmpresa.DaoUsuario
        ' The session object stored under WebCambios.DATOS_SESION must exist and be a Sesion, or
        ' the cast fails.
        dsPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect ends the request here by default. That is why the Rows(0) reads below,
        ' and the one in ValidarsiExistenToDos, only run when a profile row exists.
        If dsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' The four save buttons are disabled for the two named profiles, for profile 17, and when
        ' the stage state column matching the page prefix equals "T". Any one condition is enough.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Or (Left(Request("id"), 6) = "040406" And DatosEstado.Tables(0).Rows(0).Item("EstadoE6") = "T") Or (Left(Request("id"), 6) = "040407" And DatosEstado.Tables(0).Rows(0).Item("EstadoE7") = "T") Then
            btnAgregarDiseno.Enabled = False
            btnGuardarRecursos.Enabled = False
            btnagregarReferencia.Enabled = False
            btnGuardarPlaneacion.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Resolves the stage-one service through the locator and shows the study and company names
    ''' from the first TblEstudio row. An empty table makes the Item(0) read throw.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim datosEstudio As Im.DsEstudio
        Dim servicioCertificacionAccesoEstudios As Im.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = DirectCast(Im.LocalizadorServicios.ObtenerServicio(Im.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Im.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        datosEstudio = servicioCertificacionAccesoEstudios.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = datosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = datosEstudio.TblEstudio.Item(0).nombreEmpresa


    End Sub
    ''' <summary>
    ''' Builds the technique dropdown and marks each technique as finished or in progress. The
    ''' marker is appended as text to its description, so the dropdown itself shows each technique's
    ''' status.
    ''' </summary>
    Private Sub CargarTecnica()
        Dim datos As DataSet
        Dim daoTecnicaauditoria As New AccesoDatosAccesoEstudios.DaoTecnicaAuditoria
        ' The only difference between the two queries is the "C" or "S" flag chosen by the page
        ' prefix.
        If Left(Request("id"), 6) = "040406" Then

            datos = daoTecnicaauditoria.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "C", Left(Request("id"), 6), "")

        Else
            datos = daoTecnicaauditoria.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "S", Left(Request("id"), 6), "")

        End If

        ' Editing column values inside the For Each is allowed, because the row collection itself
        ' is not changed.
        For Each datosfila As DataRow In datos.Tables(0).Rows
            Dim datosdedisenno As DataSet
            Dim cargos As DataSet
            Dim daoDiseno As New audDaoDisenoyPlanEjecutaPCyPS
            datosdedisenno = daoDiseno.ConsultardatosPlaneaciondeDisennoyPlanPrueba(Left(Request("id"), 6), Request("idEstudio"), datosfila("idTecnicaAuditoriaSeleccionada"), "")
            Dim DaoCargos2 As New audDaoCargos
            cargos = DaoCargos2.CargosSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), datosfila("idTecnicaAuditoriaSeleccionada"))
            If datosdedisenno.Tables(0).Rows.Count > 0 = True Then
                ' A technique counts as finished only when its planning row has DuracionEstimada,
                ' idAuditor and FechaDisenno all non-null and at least one position is selected.
                ' For example, a complete planning row with zero positions falls to the Else
                ' branch.
                If Not datosdedisenno.Tables(0).Rows(0).Item("DuracionEstimada") Is System.DBNull.Value And Not datosdedisenno.Tables(0).Rows(0).Item("idAuditor") Is System.DBNull.Value And Not datosdedisenno.Tables(0).Rows(0).Item("FechaDisenno") Is System.DBNull.Value And cargos.Tables(0).Rows.Count > 0 Then
                    datosfila("tecnicaconDisenno") = True
                    datosfila("descripcionLista") = datosfila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
                    ' The label keeps the value from the last row processed. For example, rows
                    ' ordered unfinished then finished leave "0", but the counter still holds 1,
                    ' so ValidarEstados treats the page as unfinished anyway.
                    lblTecnicasSinterminar.Text = "0"
                Else


                    datosfila("tecnicaconDisenno") = False
                    datosfila("descripcionLista") = datosfila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))

                    TecnicasSinterminar += 1
                    ' Writing "2" to the label carries the unfinished flag into later postbacks,
                    ' where CargarTecnica does not run and the counter starts at 0.
                    lblTecnicasSinterminar.Text = "2"

                End If
            ElseIf datosdedisenno.Tables(0).Rows.Count = 0 Or cargos.Tables(0).Rows.Count = 0 Then

                datosfila("tecnicaconDisenno") = False
                datosfila("descripcionLista") = datosfila("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
                TecnicasSinterminar += 1
                lblTecnicasSinterminar.Text = "2"

            End If
        Next
        ' The dropdown is rebound from the modified table, so its text shows the status suffix and
        ' its value is the selected-technique id.
        drpTecnicasVerificacion.DataSource = datos.Tables(0)
        drpTecnicasVerificacion.DataTextField = "descripcionLista"
        drpTecnicasVerificacion.DataValueField = "idTecnicaAuditoriaSeleccionada"
        drpTecnicasVerificacion.DataBind()
        ' ValidarEstados also runs again later in Page_Load. Each extra run can add 2 to the
        ' counter, which changes nothing because only zero versus non-zero is tested.
        ValidarEstados()
    End Sub
    ''' <summary>
    ''' Reloads every section for the newly chosen technique, then returns to the first tab. The
    ''' executor and reviewer lists are not rebound here.
    ''' </summary>
    Protected Sub drpTecnicasVerificacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTecnicasVerificacion.SelectedIndexChanged
        LenardatosdeDisenoPruebasCumplimiento()
        LlenarDatosReferenciasPlanEjecucion()
        If Left(Request("id"), 6) = "040406" Then

            CargarControlesaVerificar()
            lblControlesVerificar.Text = String.Format(GetGlobalResourceObject("idioma", "ControlesVerificar"))
        Else

            CargarDatosaVerificar()
            lblControlesVerificar.Text = String.Format(GetGlobalResourceObject("idioma", "Cifrasverificar"))

        End If

        lblExito.Visible = False
        mvDisennoyPlanPruebas.ActiveViewIndex = 0
        MenuPestanas.Items(0).Selected = True
        rblCriterio.ClearSelection()
        txtCriterio.Text = ""
        lblCodigoNoValido.Visible = False
        llenarCargosdePersonal()
        ValidarEstados()
    End Sub
    ''' <summary>
    ''' Records this page's progress step through SiteMapDao and reloads the master menu so it
    ''' reflects the new step.
    ''' </summary>
    Sub ValidarEstados()
        Dim AccederDatos As New audDaoEstadosEtapas
        Dim estadoventana As DataSet = AccederDatos.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Restores the unfinished flag left in the label by an earlier request. Label text
        ' survives postbacks through view state.
        If lblTecnicasSinterminar.Text = "2" Then

            TecnicasSinterminar = TecnicasSinterminar + 2
        End If
        ' The step only advances when nothing is unfinished and the stored maximum finished step
        ' is lower than the current page id. The comparison mixes a data value with the
        ' query-string id through late binding.
        If TecnicasSinterminar = 0 And estadoventana.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            Dim daositemap As SiteMapDao = SiteMapDao.ObtenerInstancia()

            If Left(Request("id"), 6) = "040406" Then
                ' When everything is finished, the pair of step codes matching the page prefix is
                ' passed to mark the step finished.
                daositemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060105", "0404060106")
            Else
                daositemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070105", "0404070106")
            End If
            Dim site As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim fqParams As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            site.CargarMenu("0404", 8, fqParams, Request("idEstudio"), Request("IdEmpresa"))

        ElseIf TecnicasSinterminar > 0 Then

            ' When any technique is unfinished, the earlier pair of step codes is passed instead,
            ' and the label is set to "2" so later requests keep treating the page as unfinished.
            Dim daositemap As SiteMapDao = SiteMapDao.ObtenerInstancia()
            If Left(Request("id"), 6) = "040406" Then
                daositemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060104", "0404060105")
            Else
                daositemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070104", "0404070105")
            End If
            Dim site As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim fqParams As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            site.CargarMenu("0404", 8, fqParams, Request("idEstudio"), Request("IdEmpresa"))
            lblTecnicasSinterminar.Text = "2"

        End If
    End Sub
    ''' <summary>
    ''' Colours the to-do button red when any pending note exists and green otherwise. It runs on
    ''' every request.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim ToDosActivos As Boolean = False
        Dim Accesodatosnotas As New audDaoNotasauditor
        Dim consultanotas As DataSet
        Dim dsPerfil As DataSet
        Dim daoUsuario As New AccesoDatosConfiguracionEmpresa.DaoUsuario
        dsPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' The Consultor profile and profile 17 see only the notes tied to their own user id. All
        ' other profiles get the supervisor query.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            consultanotas = Accesodatosnotas.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            consultanotas = Accesodatosnotas.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If
        Dim drnotas As DataRow
        For Each drnotas In consultanotas.Tables(0).Rows
            ' Trim lets padded values such as "P " count as pending. The loop stops at the first
            ' match.
            If Trim(drnotas.Item("estado")) = "P" Then
                ToDosActivos = True
                Exit For
            End If

        Next
        If ToDosActivos Then
            btnAgregarToDos.BackColor = Color.Red

        Else
            btnAgregarToDos.BackColor = Color.Green
        End If

    End Sub
    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarToDos.Click
        ' Passes company, study, page id and user through to the notes page so the user can return
        ' to the same context.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
    ''' <summary>
    ''' "Diseno" leaves only the first tab usable, "Recursos" adds the second, and "Planeacion"
    ''' opens all three. Any other string changes nothing. The enabling of earlier tabs comes from
    ''' earlier calls, because "Recursos" does not re-enable tab 0.
    ''' </summary>
    Sub ValidarPestannas(ByVal Estado As String)
        If Estado = "Diseno" Then
            'validamos pestaña 0
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
            MenuPestanas.Items(2).Enabled = False
        ElseIf Estado = "Recursos" Then
            MenuPestanas.Items(1).Enabled = True

            'validamos pestaña 0
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
            MenuPestanas.Items(2).Enabled = False

        ElseIf Estado = "Planeacion" Then
            ' Tab 2 is re-enabled here because an earlier "Diseno" or "Recursos" call may have
            ' disabled it in the same request.
            MenuPestanas.Items(2).Enabled = True

            'validamos pestaña 0
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
            MenuPestanas.Items(2).Selectable = True

        End If

    End Sub
    ''' <summary>
    ''' Loads the chosen controls for the selected technique. The grid is hidden when there are none
    ''' rather than bound to an empty set.
    ''' </summary>
    Private Sub CargarControlesaVerificar()
        Dim daoaudcontroles As New audDaoControlesE6yE7
        Dim datoscontroles As DataSet = daoaudcontroles.ControlElegidoEtapa6(Request("idEstudio"), drpTecnicasVerificacion.SelectedValue)
        If datoscontroles.Tables(0).Rows.Count > 0 Then
            gvControlElegido.DataSource = datoscontroles
            gvControlElegido.DataBind()
            gvControlElegido.Visible = True
        Else
            gvControlElegido.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the figures chosen for the selected technique, hiding the grid when the result is
    ''' empty.
    ''' </summary>
    Private Sub CargarDatosaVerificar()
        Dim daoaudcifras As New audCifra
        Dim datoscifras As DataSet
        datoscifras = daoaudcifras.CifraTecnicaElegida(Request("idEmpresa"), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue)
        If datoscifras.Tables(0).Rows.Count > 0 Then
            gvCifraElegida.DataSource = datoscifras
            gvCifraElegida.DataBind()
            gvCifraElegida.Visible = True
        Else
            gvCifraElegida.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Entry point for refreshing every tab of the selected technique. It first sets the tab state
    ''' from whether a design exists, then lets llenarDatosRecursos raise it to "Planeacion" when
    ''' resources and positions are complete.
    ''' </summary>
    Sub LenardatosdeDisenoPruebasCumplimiento()

        Dim dsdisennoyplanpruebas As DataSet
        Dim DataDisenoyPlan As New audDaoDisenoyPlanEjecutaPCyPS
        dsdisennoyplanpruebas = DataDisenoyPlan.ConsultardatosDisenoPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")
        ' With no design row, the procedure box is cleared and only the design tab stays
        ' available.
        If dsdisennoyplanpruebas.Tables(0).Rows.Count = 0 Then

            txtprocedimientoprueba.Text = ""
            ValidarPestannas("Diseno")
        ElseIf dsdisennoyplanpruebas.Tables(0).Rows.Count > 0 = True Then

            txtprocedimientoprueba.Text = dsdisennoyplanpruebas.Tables(0).Rows(0).Item("procedimientoaplicarprueba")
            ValidarPestannas("Recursos")
        End If

        ' These loaders run in order after the tab state is set. llenarDatosRecursos may override
        ' it, so it must come after ValidarPestannas.
        llenarCargosdePersonal()
        llenarDatosRecursos()
        llenarDatosPlaneacion()
        ValidarEstados()
    End Sub

    Protected Sub btnAgregarDiseno_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarDiseno.Click
        Try
            Dim dataDisennoyPlanPruebas As New audDaoDisenoyPlanEjecutaPCyPS
            ' Saves the procedure text under the page prefix, the study and the selected
            ' technique. The reload that follows lets the resources tab open once the design row
            ' exists.
            dataDisennoyPlanPruebas.GuardarDisennodePlanPruebas(Left(Request("id"), 6), txtprocedimientoprueba.Text, Request("idEstudio"), drpTecnicasVerificacion.SelectedValue)

            LenardatosdeDisenoPruebasCumplimiento()
            lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
            lblExito.Visible = True


        Catch ex As Exception
            ' The exception is rethrown unchanged, so a failed save never shows the success label.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Fills the resource boxes and decides between the "Planeacion" and "Recursos" tab states from
    ''' the positions chosen for this technique.
    ''' </summary>
    Sub llenarDatosRecursos()

        Dim DataDisenoyPlan As New audDaoDisenoyPlanEjecutaPCyPS
        Dim Datosrecursos, cargos As DataSet

        Datosrecursos = DataDisenoyPlan.ConsultardatosRecursosdeDisennoyPlanPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")
        Dim DaoCargos2 As New audDaoCargos
        cargos = DaoCargos2.CargosSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue)

        If Datosrecursos.Tables(0).Rows.Count > 0 = True Then
            ' Values are copied only when all four resource columns are non-null. If only some are
            ' null, neither branch runs, and the boxes and tabs keep their earlier state. No
            ' resource row at all also leaves them unchanged.
            If Not Datosrecursos.Tables(0).Rows(0).Item("informacion") Is System.DBNull.Value And Not Datosrecursos.Tables(0).Rows(0).Item("Hardware") Is System.DBNull.Value And Not Datosrecursos.Tables(0).Rows(0).Item("software") Is System.DBNull.Value And Not Datosrecursos.Tables(0).Rows(0).Item("otros") Is System.DBNull.Value Then
                txtInformacion.Text = Datosrecursos.Tables(0).Rows(0).Item("informacion")
                txtHardware.Text = Datosrecursos.Tables(0).Rows(0).Item("Hardware")
                txtSoftware.Text = Datosrecursos.Tables(0).Rows(0).Item("software")
                txtOtros.Text = Datosrecursos.Tables(0).Rows(0).Item("otros")

                ' Complete resources unlock planning only when at least one position is selected.
                ' Otherwise the user stays on the resources step.
                If cargos.Tables(0).Rows.Count > 0 Then
                    ValidarPestannas("Planeacion")

                ElseIf cargos.Tables(0).Rows.Count = 0 Then
                    ValidarPestannas("Recursos")
                End If
            ElseIf Datosrecursos.Tables(0).Rows(0).Item("informacion") Is System.DBNull.Value And Datosrecursos.Tables(0).Rows(0).Item("Hardware") Is System.DBNull.Value And Datosrecursos.Tables(0).Rows(0).Item("software") Is System.DBNull.Value And Datosrecursos.Tables(0).Rows(0).Item("otros") Is System.DBNull.Value Then
                ' A row with all four columns null is treated as no resources, so the boxes are
                ' cleared.
                txtInformacion.Text = ""
                txtHardware.Text = ""
                txtSoftware.Text = ""
                txtOtros.Text = ""
                ValidarPestannas("Recursos")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Lists positions for the selected technique with both search filters empty, unlike
    ''' btnBuscarCargos, which passes a code or a description.
    ''' </summary>
    Sub llenarCargosdePersonal()
        Dim daoCargos As New audDaoCargos
        Dim dscargos As DataSet = daoCargos.CargosporEstudioPruebasSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue, "", "")
        ' An empty result leaves the grid's earlier binding and visibility untouched.
        If dscargos.Tables(0).Rows.Count > 0 Then
            gvListaCargos.DataSource = dscargos
            gvListaCargos.DataBind()
            gvListaCargos.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' Pre-checks a position when its hidden id is not "0". A non-zero id means a stored selection
    ''' already exists for that position.
    ''' </summary>
    Protected Sub gvListaCargos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCargos.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim chk As CheckBox = e.Row.FindControl("chkCargo")
            Dim lblCargoSeleccinadoId As Label = e.Row.FindControl("lblidCargoSeleccionado")

            If lblCargoSeleccinadoId.Text <> "0" Then
                chk.Checked = True
            End If


        End If
    End Sub
    ''' <summary>
    ''' Synchronizes the checked positions with the stored selections, then saves resources only if
    ''' at least one position remains selected.
    ''' </summary>
    Protected Sub btnGuardarRecursos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardarRecursos.Click

        Dim DataDisenoyPlan As New audDaoDisenoyPlanEjecutaPCyPS
        Dim seleccionado As CheckBox
        Dim daoCargosPruebas As New audDaoCargos
        ' Rows(0) of this design row is read for every collected position, so a design must have
        ' been saved before resources can be.
        Dim datosDisenoPlan As DataSet = DataDisenoyPlan.ConsultardatosDisenoPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")
        Dim lblCargoSeleccinadoId As Label
        Dim dsCargosPruebas As New Com.Alvozo.LogicaNegocio.DsCargosPruebas()
        Dim gvRow As GridViewRow
        Dim i As Integer = 0
        Dim idCargoString As String

        ' Collects every grid row that is either checked now or already stored. Untouched rows
        ' with no stored selection are skipped.
        For Each gvRow In gvListaCargos.Rows

            If gvRow.RowType = DataControlRowType.DataRow Then


                seleccionado = gvRow.FindControl("chkCargo")
                lblCargoSeleccinadoId = gvRow.FindControl("lblidCargoSeleccionado")

                If seleccionado.Checked Or lblCargoSeleccinadoId.Text <> "0" Then

                    ' The new row is appended at index i, so i always points at the row just
                    ' added. That is why i grows only inside this If.
                    dsCargosPruebas.TblCargosPruebas.AddTblCargosPruebasRow(dsCargosPruebas.TblCargosPruebas.NewTblCargosPruebasRow())

                    If lblCargoSeleccinadoId.Text <> "0" Then

                        ' The seleccionado column holds the stored selection id, or 0 for a
                        ' position never saved before. Seleccion holds the current checkbox state.
                        dsCargosPruebas.TblCargosPruebas.Item(i).seleccionado = CInt(lblCargoSeleccinadoId.Text)
                    Else
                        dsCargosPruebas.TblCargosPruebas.Item(i).seleccionado = 0
                    End If
                    ' The second cell must contain a numeric position id, or CInt throws.
                    idCargoString = gvRow.Cells(1).Text

                    dsCargosPruebas.TblCargosPruebas.Item(i).idCargo = CInt(idCargoString)
                    dsCargosPruebas.TblCargosPruebas.Item(i).idDisennoyPlanPruebas = CInt(datosDisenoPlan.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"))

                    dsCargosPruebas.TblCargosPruebas.Item(i).Seleccion = seleccionado.Checked
                    i = i + 1
                End If
            End If
        Next
        Try
            Dim cantidadSeleccionado As Integer = 0
            For Each cargosDr As Com.Alvozo.LogicaNegocio.DsCargosPruebas.TblCargosPruebasRow In dsCargosPruebas.TblCargosPruebas
                Dim resultado As Integer
                ' For example, row A (stored id 0, checked) is inserted, row B (id 5, unchecked)
                ' is deleted, and row C (id 7, checked) is kept. That gives a count of 2.
                If cargosDr.seleccionado = 0 Then
                    If cargosDr.Seleccion = True Then
                        cantidadSeleccionado = cantidadSeleccionado + 1
                        resultado = daoCargosPruebas.GuardarCargosSeleccionados(cargosDr)
                    End If
                Else
                    ' Deletions happen before the count is checked, so unchecking every position
                    ' removes them all even though the warning branch below then runs.
                    If cargosDr.Seleccion = False Then
                        daoCargosPruebas.EliminarCargosSeleccionados(cargosDr)
                    End If
                    If cargosDr.Seleccion = True Then
                        cantidadSeleccionado = cantidadSeleccionado + 1
                    End If
                End If
            Next
            ' Resources are written only when the count is above zero. Otherwise the no-positions
            ' message is shown and the tab state stays on "Recursos".
            If cantidadSeleccionado > 0 Then
                DataDisenoyPlan.GuardarRecursosdePlanPruebas(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, txtInformacion.Text, txtHardware.Text, txtSoftware.Text, txtOtros.Text)

                LenardatosdeDisenoPruebasCumplimiento()
                ValidarPestannas("Planeacion")
                lblNocargos.Visible = False
                lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
                lblExito.Visible = True

            Else

                lblNocargos.Text = String.Format(GetGlobalResourceObject("idioma", "rfvSeleccionCargo"))
                lblNocargos.Visible = True
                lblExito.Visible = False
                ValidarPestannas("Recursos")
            End If
            ' CargarTecnica rebinds the dropdown and resets its selection. The current technique
            ' is kept in the label and restored afterwards.
            lblTecnicaSelected.Text = drpTecnicasVerificacion.SelectedValue
            CargarTecnica()
            drpTecnicasVerificacion.SelectedValue = lblTecnicaSelected.Text
            ValidarEstados()
        Catch ex As ExceptionLogicaNegocio
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' "Magnetico" switches the input from the text box to the file upload control. Any other
    ''' medium uses the text box.
    ''' </summary>
    Protected Sub drpMedio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpMedio.SelectedIndexChanged
        If drpMedio.SelectedValue = "Magnetico" Then
            MyFile.Visible = True
            txtReferencia.Visible = False
        Else
            MyFile.Visible = False
            txtReferencia.Visible = True

        End If
        lblReferenciaobligatoria.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the references of the selected technique's design. Without a design row, the grid is
    ''' left as it was.
    ''' </summary>
    Private Sub LlenarDatosReferenciasPlanEjecucion()


        Dim dsdisennoyplanpruebas As DataSet
        Dim DataDisenoyPlan As New audDaoDisenoyPlanEjecutaPCyPS
        dsdisennoyplanpruebas = DataDisenoyPlan.ConsultardatosDisenoPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")
        If dsdisennoyplanpruebas.Tables(0).Rows.Count > 0 = True Then
            Dim daorefplan As New audDaoReferenciaPlanEjecucionPruebas
            Dim DT_RefPlan As DataTable = daorefplan.ConsultarReferenciasPlanEjecucion(dsdisennoyplanpruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), "").Tables(0)
            If DT_RefPlan.Rows.Count <= 0 Then
                gvListaReferencias.Visible = False
            Else
                gvListaReferencias.DataSource = DT_RefPlan
                gvListaReferencias.DataBind()
                gvListaReferencias.Visible = True
                lblNoReferencias.Visible = False

                ' Grid row i is read against table row i, which holds while every table row is
                ' bound to a grid row. Stored files get a view link, and text references get an
                ' edit link instead.
                For intcontador = 0 To gvListaReferencias.Rows.Count - 1
                    If DT_RefPlan.Rows(intcontador)("medio") = "Magnetico" Then
                        DirectCast(gvListaReferencias.Rows(intcontador).Cells(2).FindControl("lnkVerref"), LinkButton).Visible = True
                        DirectCast(gvListaReferencias.Rows(intcontador).Cells(2).FindControl("lnkEditarref"), LinkButton).Visible = False
                    Else
                        DirectCast(gvListaReferencias.Rows(intcontador).Cells(2).FindControl("lnkVerref"), LinkButton).Visible = False
                        DirectCast(gvListaReferencias.Rows(intcontador).Cells(2).FindControl("lnkEditarref"), LinkButton).Visible = True

                    End If

                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' Adds a reference, or updates one when txtidReferencia holds an id set by the EDITAR command.
    ''' The design row for the selected technique must already exist, because its Rows(0) is read.
    ''' </summary>
    Protected Sub btnagregarReferencia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnagregarReferencia.Click
        Try
            Dim daorefplan As New audDaoReferenciaPlanEjecucionPruebas
            Dim ruta As String
            Dim daoDisennoyPlanPruebas As New audDaoDisenoyPlanEjecutaPCyPS
            Dim dsDisennoyPlanPruebas As DataSet = daoDisennoyPlanPruebas.ConsultardatosDisenoPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")
            ' For the "Magnetico" medium the reference is an uploaded file. A name is refused if
            ' EsArchivoPermitido rejects it or if a file with that name already exists in the
            ' folder.
            If drpMedio.SelectedValue = "Magnetico" Then
                If MyFile.Value <> "" Then
                    ruta = Server.MapPath("~/RefPapelesHallazgos")
                    Dim nombreArchivo As String = Path.GetFileName(MyFile.PostedFile.FileName)
                    If Not EsArchivoPermitido(nombreArchivo) Then
                        lblReferenciaobligatoria.Text = String.Format(GetGlobalResourceObject("idioma", "ReferenciaObligatoria"))
                        lblReferenciaobligatoria.Visible = True
                    ElseIf System.IO.File.Exists(Path.Combine(ruta, nombreArchivo)) Then
                        lblReferenciaobligatoria.Text = String.Format(GetGlobalResourceObject("idioma", "existeArchivoIgualNombre"))
                        lblReferenciaobligatoria.Visible = True
                    Else
                        ' The file is saved under its own name, and that bare name is stored as
                        ' the reference, which VER and ELIMINAR later join back onto the folder.
                        MyFile.PostedFile.SaveAs(ruta & "\" & nombreArchivo)
                        daorefplan.InsertarReferenciaPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), drpMedio.SelectedValue, nombreArchivo)
                        drpMedio.SelectedValue = "Magnetico"
                        lblReferenciaobligatoria.Visible = False
                    End If
                Else
                    lblReferenciaobligatoria.Text = String.Format(GetGlobalResourceObject("idioma", "ReferenciaObligatoria"))
                    lblReferenciaobligatoria.Visible = True

                End If
            Else
                ' For other media the typed text is the reference. Empty text shows the
                ' required-reference message.
                If txtReferencia.Text <> "" Then
                    ' A non-empty hidden id means edit mode. After the update, the id is cleared
                    ' and AutoPostBack is turned back on, undoing what EDITAR changed.
                    If txtidReferencia.Text <> "" Then
                        daorefplan.ActualizareferenciaPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), txtReferencia.Text, drpMedio.SelectedValue, txtidReferencia.Text)
                        txtidReferencia.Text = ""
                        drpMedio.AutoPostBack = True
                        txtReferencia.Text = ""
                        LlenarDatosReferenciasPlanEjecucion()
                        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
                        lblExito.Visible = True
                    Else
                        daorefplan.InsertarReferenciaPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), drpMedio.SelectedValue, txtReferencia.Text)
                        txtReferencia.Text = ""
                        LlenarDatosReferenciasPlanEjecucion()
                        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
                        lblExito.Visible = True

                    End If

                    lblReferenciaobligatoria.Visible = False
                Else
                    lblReferenciaobligatoria.Text = String.Format(GetGlobalResourceObject("idioma", "ReferenciaObligatoria"))
                    lblReferenciaobligatoria.Visible = True
                End If
            End If
            ' The final refresh runs on every path, including validation failures, so the grid
            ' always matches the stored data.
            LlenarDatosReferenciasPlanEjecucion()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Handles the row commands. Each one reloads the chosen reference by the row's CommandArgument
    ''' and requires the selected technique's design row to exist.
    ''' </summary>
    Protected Sub gvListaReferencias_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaReferencias.RowCommand
        Try
            Dim daoDisennoyPlanPruebas As New audDaoDisenoyPlanEjecutaPCyPS
            Dim dsDisennoyPlanPruebas As DataSet = daoDisennoyPlanPruebas.ConsultardatosDisenoPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")
            Dim daorefplan As New audDaoReferenciaPlanEjecucionPruebas
            Dim DT_RefPlan As DataTable = daorefplan.ConsultarReferenciasPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), "").Tables(0)


            If e.CommandName = "EDITAR" Then
                Dim DtrefplanEditar As DataTable = daorefplan.ConsultarReferenciasPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), e.CommandArgument).Tables(0)
                ' The string "false" converts to False. Autopostback is switched off so the medium
                ' value loaded for editing is not reset by an immediate postback.
                drpMedio.AutoPostBack = "false"
                drpMedio.SelectedValue = DtrefplanEditar.Rows(0).Item("Medio")
                txtReferencia.Text = DtrefplanEditar.Rows(0).Item("referencia")
                ' Storing the id puts btnagregarReferencia into update mode on the next save.
                txtidReferencia.Text = DtrefplanEditar.Rows(0).Item("idReferencia")
                txtReferencia.Visible = True
                MyFile.Visible = False

            End If
            If e.CommandName = "ELIMINAR" Then
                Dim ruta As String
                Dim rutabd As String
                ruta = Server.MapPath("~/RefPapelesHallazgos")
                Dim DtrefplanEditar As DataTable = daorefplan.ConsultarReferenciasPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), e.CommandArgument).Tables(0)
                ' Only "Magnetico" references own a file on disk. Text references have nothing to
                ' remove here.
                If DtrefplanEditar.Rows(0).Item("medio") = "Magnetico" Then
                    rutabd = ruta & "\" & DtrefplanEditar.Rows(0).Item("referencia")
                    ' Kill throws when the file is missing. Only ExceptionLogicaNegocio is caught
                    ' below, so that error propagates.
                    Kill(rutabd)
                End If
                LlenarDatosReferenciasPlanEjecucion()
            End If
            ' Redirects the browser to the stored file under the references folder, using the file
            ' name kept as the reference.
            If e.CommandName = "VER" Then
                Dim DtrefplanEditar As DataTable = daorefplan.ConsultarReferenciasPlanEjecucion(dsDisennoyPlanPruebas.Tables(0).Rows(0).Item("idDisennoyPlanPruebas"), e.CommandArgument).Tables(0)
                Response.Redirect("~/RefPapelesHallazgos/" & DtrefplanEditar.Rows(0).Item("referencia"))
            End If

        Catch ex As ExceptionLogicaNegocio

        End Try

    End Sub
    ''' <summary>
    ''' Fills the planning fields when duration, auditor and design date are all present. Otherwise
    ''' the text boxes are cleared while the two dropdowns keep their current selection.
    ''' </summary>
    Sub llenarDatosPlaneacion()

        Dim DataDisenoyPlan As New audDaoDisenoyPlanEjecutaPCyPS
        Dim datosplaneamientoPC As DataSet
        datosplaneamientoPC = DataDisenoyPlan.ConsultardatosPlaneaciondeDisennoyPlanPrueba(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, "")

        If datosplaneamientoPC.Tables(0).Rows.Count > 0 = True Then
            If Not datosplaneamientoPC.Tables(0).Rows(0).Item("DuracionEstimada") Is System.DBNull.Value And Not datosplaneamientoPC.Tables(0).Rows(0).Item("idAuditor") Is System.DBNull.Value And Not datosplaneamientoPC.Tables(0).Rows(0).Item("FechaDisenno") Is System.DBNull.Value Then
                txtHoras.Text = datosplaneamientoPC.Tables(0).Rows(0).Item("DuracionEstimada")
                ' The start, end and revision dates are optional, so each null is shown as an
                ' empty box.
                If Not IsDBNull(datosplaneamientoPC.Tables(0).Rows(0).Item("fechaInicial")) Then
                    txtFechaInicial.Text = datosplaneamientoPC.Tables(0).Rows(0).Item("fechaInicial")
                Else
                    txtFechaInicial.Text = ""
                End If
                If Not IsDBNull(datosplaneamientoPC.Tables(0).Rows(0).Item("FechaFinal")) Then
                    txtFechaFinal.Text = datosplaneamientoPC.Tables(0).Rows(0).Item("FechaFinal")
                Else
                    txtFechaFinal.Text = ""
                End If

                ' Setting SelectedValue requires the id to be among the dropdown's items,
                ' otherwise the list control throws.
                drpAuditoresEjecutan.SelectedValue = datosplaneamientoPC.Tables(0).Rows(0).Item("idAuditor")
                txtFechaDiseno.Text = datosplaneamientoPC.Tables(0).Rows(0).Item("FechaDisenno")
                drpRevisadopor.SelectedValue = datosplaneamientoPC.Tables(0).Rows(0).Item("Revisadopor")
                If Not IsDBNull(datosplaneamientoPC.Tables(0).Rows(0).Item("FechaRevision")) Then
                    txtFechaRevision.Text = datosplaneamientoPC.Tables(0).Rows(0).Item("FechaRevision")

                Else
                    txtFechaRevision.Text = ""
                End If
            Else
                txtHoras.Text = ""
                txtFechaInicial.Text = ""
                txtFechaFinal.Text = ""
                txtFechaDiseno.Text = ""
                txtFechaRevision.Text = ""
            End If

        End If
    End Sub
    ''' <summary>
    ''' Each calendar button only shows its calendar. The matching SelectionChanged handler writes
    ''' the chosen date into the text box, formatted by the current culture, and hides the calendar
    ''' again.
    ''' </summary>
    Protected Sub btnCalendarioinicial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendarioinicial.Click
        Calendarinicial.Visible = True

    End Sub

    Protected Sub Calendarinicial_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Calendarinicial.SelectionChanged

        txtFechaInicial.Text = Calendarinicial.SelectedDate

        Calendarinicial.Visible = False

    End Sub
    Protected Sub btnCalendariofinal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendariofinal.Click
        Calendarfinal.Visible = True

    End Sub

    Protected Sub Calendarfinal_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Calendarfinal.SelectionChanged

        txtFechaFinal.Text = Calendarfinal.SelectedDate


        Calendarfinal.Visible = False


    End Sub

    Protected Sub btnCalendarioDiseno_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendarioDiseno.Click
        CalendarioDiseno.Visible = True

    End Sub

    Protected Sub CalendarioDiseno_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CalendarioDiseno.SelectionChanged

        txtFechaDiseno.Text = CalendarioDiseno.SelectedDate

        CalendarioDiseno.Visible = False

    End Sub
    Protected Sub btnCalendarioRevision_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendarioRevision.Click
        CalendarioRevision.Visible = True

    End Sub

    Protected Sub CalendarioRevision_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CalendarioRevision.SelectionChanged

        txtFechaRevision.Text = CalendarioRevision.SelectedDate

        CalendarioRevision.Visible = False


    End Sub
    ''' <summary>
    ''' Binds the executor list, showing the Auditor column and using idUsuario as the value. It
    ''' runs only on first load, for the technique selected at that time.
    ''' </summary>
    Sub LlenarEjecutadopor()

        Dim DaoConfiguracionactividades As New audDaoDisenoyPlanEjecutaPCyPS
        Dim dsAsignacionAuditoresEjecutan As DataSet
        dsAsignacionAuditoresEjecutan = DaoConfiguracionactividades.consultarAsignaciondeResponsabilidadesyAuditoresRegionalesEjecutan(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue)
        drpAuditoresEjecutan.DataSource = dsAsignacionAuditoresEjecutan
        drpAuditoresEjecutan.DataTextField = "Auditor"
        drpAuditoresEjecutan.DataValueField = "idUsuario"
        drpAuditoresEjecutan.DataBind()


    End Sub
    ''' <summary>
    ''' Binds the reviewer list the same way, from the reviewer assignments.
    ''' </summary>
    Sub LlenarRevisadopor()

        Dim DaoConfiguracionactividades As New audDaoDisenoyPlanEjecutaPCyPS
        Dim dsAsignacionAuditoresEjecutan As DataSet
        dsAsignacionAuditoresEjecutan = DaoConfiguracionactividades.consultarAsignaciondeResponsabilidadesRevisan(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue)
        drpRevisadopor.DataSource = dsAsignacionAuditoresEjecutan
        drpRevisadopor.DataTextField = "Auditor"
        drpRevisadopor.DataValueField = "idUsuario"
        drpRevisadopor.DataBind()


    End Sub
    ''' <summary>
    ''' Saves planning and then refreshes the technique statuses, because this save is what can turn
    ''' a technique into a finished one.
    ''' </summary>
    Protected Sub btnGuardarPlaneacion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardarPlaneacion.Click
        Try
            Dim dataDisennoyPlanPruebas As New audDaoDisenoyPlanEjecutaPCyPS
            lblTecnicaSelected.Text = drpTecnicasVerificacion.SelectedValue
            ' The date boxes are trimmed before saving, but the hours box is passed as typed.
            dataDisennoyPlanPruebas.GuardarPlaneaciondePlanPruebas(Left(Request("id"), 6), Request("idEstudio"), drpTecnicasVerificacion.SelectedValue, txtHoras.Text, Trim(txtFechaInicial.Text), Trim(txtFechaFinal.Text), drpAuditoresEjecutan.SelectedValue, Trim(txtFechaDiseno.Text), drpRevisadopor.SelectedValue, Trim(txtFechaRevision.Text))
            LenardatosdeDisenoPruebasCumplimiento()
            ' The rebind inside CargarTecnica resets the dropdown, so the selection saved at the
            ' start is restored afterwards.
            CargarTecnica()
            drpTecnicasVerificacion.SelectedValue = lblTecnicaSelected.Text
            lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
            lblExito.Visible = True
            ValidarEstados()
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Each of the two prefixes opens its own report with the same query parameters. Any other
        ' prefix does nothing.
        If Left(Request("id"), 6) = "040406" Then
            Response.Redirect("~/Reportes/audEtapa6/DisennoyPlanEjecucionPruebasCumplimiento.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf Left(Request("id"), 6) = "040407" Then
            Response.Redirect("~/Reportes/audEtapa6/DisennoyPlanEjecucionPruebasSustantivas.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        End If
    End Sub

    ''' <summary>
    ''' Weekend days are shown in bold red. The other three calendars repeat this same rendering
    ''' rule.
    ''' </summary>
    Protected Sub Calendarinicial_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles Calendarinicial.DayRender
        Dim styl As New System.Web.UI.WebControls.Style
        styl.ForeColor = Color.Red
        styl.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(styl)
        End If
    End Sub
    Protected Sub Calendarfinal_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles Calendarfinal.DayRender
        Dim styl As New System.Web.UI.WebControls.Style
        styl.ForeColor = Color.Red
        styl.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(styl)
        End If
    End Sub
    Protected Sub CalendarioDiseno_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles CalendarioDiseno.DayRender
        Dim styl As New System.Web.UI.WebControls.Style
        styl.ForeColor = Color.Red
        styl.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(styl)
        End If
    End Sub

    Protected Sub CalendarioRevision_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles CalendarioRevision.DayRender
        Dim styl As New System.Web.UI.WebControls.Style
        styl.ForeColor = Color.Red
        styl.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(styl)
        End If
    End Sub


    ''' <summary>
    ''' Filters the position grid either by numeric code or by description, depending on the chosen
    ''' criterion. With no criterion chosen, nothing happens.
    ''' </summary>
    Protected Sub btnBuscarCargos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarCargos.Click
        Dim daoCargos As New audDaoCargos


        If rblCriterio.SelectedValue = "codigo" Then

            ' and parse it
            Dim CargoCodigoBuscar As Integer
            ' TryParse rejects text such as "12a" or an empty box. In that case the invalid-code
            ' message is shown and the grid stays visible with its earlier rows.
            Dim valido = Integer.TryParse(txtCriterio.Text, CargoCodigoBuscar)
            If valido = True Then
                Dim dscargos As DataSet = daoCargos.CargosporEstudioPruebasSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue, CargoCodigoBuscar, "")

                ' A valid code with no match hides the grid and shows the not-found message.
                If dscargos.Tables(0).Rows.Count <= 0 Then
                    gvListaCargos.Visible = False
                    lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblCodigoNoValido.Visible = True
                Else
                    gvListaCargos.DataSource = dscargos
                    gvListaCargos.DataBind()
                    gvListaCargos.Visible = True
                    lblCodigoNoValido.Visible = False
                End If


            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaCargos.Visible = True
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            ' The description search passes an empty code and the typed text. An empty result is
            ' handled exactly like a code with no match.
            Dim dscargos As DataSet = daoCargos.CargosporEstudioPruebasSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue, "", txtCriterio.Text)
            If dscargos.Tables(0).Rows.Count <= 0 Then
                gvListaCargos.Visible = False
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblCodigoNoValido.Visible = True
            Else
                gvListaCargos.DataSource = dscargos
                gvListaCargos.DataBind()
                gvListaCargos.Visible = True
                lblCodigoNoValido.Visible = False
            End If
        End If

    End Sub
End Class
