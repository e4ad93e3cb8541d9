Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Page where the user picks a scenario of a study, then one of its threats, and ticks which
''' controls apply to that threat. The company, study and study-threat ids live in hidden labels so
''' they survive postbacks. The Integer fields are rebuilt from those labels on every request.
''' Saving writes links between the threat, the control and the study-scenario, and re-evaluates
''' whether each scenario still has threats without controls.
''' </summary>
Public Class IdentificarControlesNecesarios
    Inherits BasePage
    ''' <summary>
    ''' Set from the query string on the first request and restored from lblIdEmpresa on every
    ''' postback; it stays 0 until one of those runs.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Needed by CargarAmenaza, ListarEscenario and validarEstados; on the first request it is set
    ''' before those calls run.
    ''' </summary>
    Private idEstudio As Integer
    ''' <summary>
    ''' Id of the selected study-threat row, kept in lblIdEstudioAmenaza between requests;
    ''' GuardarControles stamps it on every row it builds.
    ''' </summary>
    Private idEstudioAmenaza As Integer
    Private idUsuario As Integer
    ''' <summary>
    ''' Set to True by obtenerNombreEmpresaAndEstudio when the loaded study is not marked as
    ''' finished.
    ''' </summary>
    Private actualizarEstado As Boolean
    ''' <summary>
    ''' Recomputed on every request by validarPermisos, which runs in Page_Load before any button
    ''' event handler, so the handlers see the current value.
    ''' </summary>
    Private soloLectura As Boolean

#Region "Propiedades"


#End Region

#Region "Métodos"

    ''' <summary>
    ''' On the first request it builds the menu, syncs the controls tables, and loads scenarios,
    ''' threats, controls and detail texts in that order. On every request it then restores the ids
    ''' from the labels and re-checks permissions, stage state and pending to-dos.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on each request so an error shown by an earlier save does not stay on screen.
        ucErroresLN.Visible = False

        Dim menu As EncabezadoAudap
        Dim ruta As String


        If Not IsPostBack Then
            menu = CType(Master, EncabezadoAudap)
            ' The query-string values are copied as received into the links the menu builds.
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            menu.CargarMenu("0404", 8, ruta, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            menu.RutaPagina("04040501", ruta)

            ' The string is assigned to an Integer by implicit conversion, so a non-numeric
            ' IdEmpresa fails here.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
            ' The label keeps the id in view state so postbacks can restore the field near the end
            ' of this method.
            lblIdEmpresa.Text = idEmpresa

            'Actualizar EstudioAmenazaControl para los Controles que se encuentran por escenario-amenaza
            Dim dao As audDaoEscenarioAmenazaControl = New audDaoEscenarioAmenazaControl
            ' These three calls run before any grid is bound, so whatever they write is already
            ' there when the threat and control queries below read it.
            dao.GuardarControlesporEscenarioyAmenazadeTablaEstudioamenazaControl(Request("idEstudio"), Request("idEmpresa"))

            dao.ActualizarByPassdeTablaEstudioamenazaControl(Request("idEstudio"), Request("idEmpresa"))

            dao.BorrarDuplicadosEnTablaByPass()

            ' Without an IdEstudio in the query string, no scenario, threat or control is loaded.
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                lblIdEstudio.Text = idEstudio

                obtenerNombreEmpresaAndEstudio(idEstudio)

                ' This must run before CargarAmenaza, which filters threats by
                ' drpEscenario.SelectedValue; the DataBind here leaves the first scenario
                ' selected.
                ListarEscenario()

                CargarAmenaza()
                ' Assumes the selected scenario has at least one threat; with an empty threat
                ' grid, DataKeys(0) throws.
                LlenarDatosControles(idEmpresa, gvAmenaza.DataKeys(0).Value)
                ' Cell 1 of a control row holds the control id as text, which VerDetalleControl
                ' converts to Integer; this needs at least one control row.
                VerDetalleControl(gvListaControles.Rows(0).Cells(1).Text.Trim)

                ' Cell 1 of a threat row holds the threat id, which VerDetalleAmenaza looks up.
                VerDetalleAmenaza(gvAmenaza.Rows(0).Cells(1).Text.Trim)

            End If

            ' A request that names a study-threat selects the matching grid row. Example: keys 15,
            ' 22 and 30 with IdEstudioAmenaza=22 give SelectedIndex 1. If no key matches, row 0
            ' stays selected from CargarAmenaza, but the label still holds the requested id.
            If Not IsNothing(Request("IdEstudioAmenaza")) Then
                idEstudioAmenaza = Request("IdEstudioAmenaza")
                lblIdEstudioAmenaza.Text = idEstudioAmenaza
                For i As Integer = 0 To gvAmenaza.DataKeys.Count - 1
                    If CInt(gvAmenaza.DataKeys(i).Value) = idEstudioAmenaza Then gvAmenaza.SelectedIndex = i
                Next

                ' Replaces the control list bound for the first threat with the list for the
                ' requested threat.
                LlenarDatosControles(idEmpresa, idEstudioAmenaza)
            End If

        End If

        ' On postbacks the fields start at 0; an empty label leaves the field at 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CType(lblIdEmpresa.Text, Integer)
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = CType(lblIdEstudio.Text, Integer)
        End If
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = CType(lblIdEstudioAmenaza.Text, Integer)
        End If

        ' The localized text has a placeholder that is filled with the study id from the label.
        lblRelacionEstudioAmenazaControl.Text = String.Format(GetLocalResourceObject("lblRelacionEstudioAmenazaControl"), Me.lblIdEstudio.Text)

        ' These three checks also run on postbacks, so read-only state, menu state and the to-do
        ' colour follow any data a previous save changed.
        validarPermisos()

        validarEstados()

        ValidarsiExistenToDos()

    End Sub
    ''' <summary>
    ''' Puts the page in read-only mode for either of two reasons: the stage-closure record holds
    ''' "T" in EstadoE5, or the user's profile for this company is one of the listed ones. Users
    ''' with no profile for the company are sent to the no-permission page.
    ''' </summary>
    Public Sub validarPermisos()

        Dim daoCierre As audDaoCierreEtapas = New audDaoCierreEtapas
        Dim dataSetCierre As DataSet

        dataSetCierre = daoCierre.ConsultarEstadoEtapa(CType(Request("idEstudio"), Integer))

        ' Reads only the first row, so the stage query must return at least one row for the study.
        If dataSetCierre.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnGuardar.Enabled = False
            btnMantenimientoControl.Enabled = False
            btnGuardarNohayControl.Enabled = False
            soloLectura = True
        End If

        Dim daoUsuario As DaoUsuario = New DaoUsuario
        Dim dsPerfil As DataSet

        ' The user comes from the session object stored under WebCambios.DATOS_SESION, and the
        ' company comes from the request.
        dsPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' Response.Redirect with a single argument ends the response, so the profile check below
        ' is not reached when there are no rows.
        If dsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Uses Or rather than OrElse, so all three comparisons are evaluated. Profile id 17 is
        ' compared as a literal next to the two enum values.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnGuardar.Enabled = False
            btnMantenimientoControl.Enabled = False
            btnGuardarNohayControl.Enabled = False
            soloLectura = True

        End If
    End Sub
    ''' <summary>
    ''' Picks which state update to send to the site map from lblEscenariosNoterminados, which
    ''' ListarEscenario fills with the count of unfinished scenarios. It then reloads the menu so
    ''' the menu shows the new state. It counts the unfinished scenarios in the study's evaluation
    ''' data separately.
    ''' </summary>
    Public Sub validarEstados()

        Dim daoestado As New audDaoEstadosEtapas
        Dim dsMaximoPaso As DataSet
        Dim Desarrollada As Object
        Dim servicio As ISistemaGestionRiesgosEtapaCuatro
        Dim dsE2 As DsEstudioEscenario
        Dim existe As DataRow
        dsMaximoPaso = daoestado.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro), ISistemaGestionRiesgosEtapaCuatro)
        Desarrollada = 0
        ' Uses the field idEstudio, which Page_Load has already set from the query string or the
        ' label before this call.
        dsE2 = servicio.ConsultarEscenariosDeEstudioParaEvaluacionProteccionOfrecida(Me.idEstudio)

        For Each existe In dsE2.TblEstudioEscenario.Rows
            ' terminado is trimmed and passed to CBool, so it must hold text such as "True",
            ' "False" or a number.
            If Not CBool(Trim(existe("terminado"))) Then
                Desarrollada = Desarrollada + 1
            End If
        Next
        ' An empty label means every scenario has controls on all its threats. The update runs
        ' only when, in addition, the highest finished step is below the id in the query string.
        ' Both sides of And are evaluated, and the comparison with Request("id") uses implicit
        ' conversion.
        If Me.lblEscenariosNoterminados.Text = "" And dsMaximoPaso.Tables(0).Rows(0).Item("maximo") < Request("id") Then

            Dim dao As SiteMapDao = SiteMapDao.ObtenerInstancia
            dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040501", "0404050201")
            Dim menu As EncabezadoAudap
            Dim ruta As String
            menu = CType(Master, EncabezadoAudap)
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            menu.CargarMenu("0404", 8, ruta, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
        ElseIf Me.lblEscenariosNoterminados.Text <> "" Then

            Dim dao As SiteMapDao = SiteMapDao.ObtenerInstancia
            dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040501", "04040501")
            Dim menu As EncabezadoAudap
            Dim ruta As String
            menu = CType(Master, EncabezadoAudap)
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            menu.CargarMenu("0404", 8, ruta, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))

        End If

    End Sub

    ''' <summary>
    ''' Colours the to-do button red when at least one note is in state "P", and green otherwise,
    ''' including when there are no notes. Which notes are read depends on the user's profile.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim toDoresp As Boolean = False
        Dim daoNotasAuditorConsultar As audDaoNotasauditor = New audDaoNotasauditor
        Dim dstodos As DataSet
        Dim dsperfil As DataSet
        Dim daoUsuario As DaoUsuario = New DaoUsuario

        dsperfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' Profile Consultor or id 17 reads auditor notes filtered by the current user; every other
        ' profile reads supervisor notes. A profile row must exist, which validarPermisos enforces
        ' by redirecting earlier in the same request.
        If dsperfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsperfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dstodos = daoNotasAuditorConsultar.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dstodos = daoNotasAuditorConsultar.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        ' The loop stops at the first pending note, since one is enough to turn the button red.
        For Each dr As DataRow In dstodos.Tables(0).Rows

            If Trim(dr("estado")) = "P" Then
                toDoresp = True
                Exit For
            End If
        Next
        If toDoresp = True Then
            Me.btnAgregarToDos.BackColor = Color.Red
        Else
            Me.btnAgregarToDos.BackColor = Color.Green
        End If


    End Sub

    ''' <summary>
    ''' Binds the threats of the selected scenario, selects the first row, and copies its key into
    ''' lblIdEstudioAmenaza. Later saves therefore target that threat until the user picks another.
    ''' The scenario must have at least one threat row.
    ''' </summary>
    Private Sub CargarAmenaza()
        Dim dao As DaoEstudioAmenazaControl = New DaoEstudioAmenazaControl
        Dim ds As DataSet

        ' The company is passed as the label's text, and the study as the idEstudio field, which
        ' must already be set.
        ds = dao.AmenazaParaAsignarControl(lblIdEmpresa.Text, idEstudio, drpEscenario.SelectedValue)
        gvAmenaza.DataSource = ds
        gvAmenaza.DataBind()
        gvAmenaza.SelectedIndex = 0
        lblIdEstudioAmenaza.Text = gvAmenaza.DataKeys(0).Value
    End Sub
    ''' <summary>
    ''' Finds the study-scenario row for the selected scenario and current study, then binds the
    ''' controls for that study-scenario and threat. The two empty strings take the places of the
    ''' code and description that btnBuscarControles passes when searching.
    ''' </summary>
    Private Sub LlenarDatosControles(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer)
        Dim daoEstudioEscenario As DaoEstudioEscenario = New DaoEstudioEscenario
        Dim Dt_DatosRelacionAmenazaControl As DataSet
        Dt_DatosRelacionAmenazaControl = daoEstudioEscenario.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(CInt(Me.drpEscenario.SelectedValue), CInt(Request("idEstudio")))

        Dim dao As audDaoEscenarioAmenazaControl = New audDaoEscenarioAmenazaControl
        Dim ds As DataSet
        ' Only the first matching study-scenario row is used, so the lookup must return one.
        ds = dao.ControlesPorAmenazayEscenario(idEmpresa, idEstudioAmenaza, Dt_DatosRelacionAmenazaControl.Tables(0).Rows(0)("idEstudioEscenario"), "", "")
        gvListaControles.DataSource = ds
        gvListaControles.DataBind()
    End Sub

    ''' <summary>
    ''' Only checking a box shows that control's detail; unchecking leaves the previous detail in
    ''' place. Focus is put back on the box so the page returns to it after the postback.
    ''' </summary>
    Protected Sub chkSeleccionarControl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        lblExito.Visible = False

        Dim chkControl As CheckBox
        chkControl = CType(sender, CheckBox)
        Dim gvRow As GridViewRow
        gvRow = CType(chkControl.NamingContainer, GridViewRow)
        Dim lblIdControl As Label
        lblIdControl = CType(gvRow.FindControl("lblIdControl"), Label)
        If chkControl.Checked() Then
            VerDetalleControl(lblIdControl.Text)
        End If
        chkControl.Focus()
    End Sub
    ''' <summary>
    ''' Str puts a leading space before a non-negative number, so id 42 appears in the label as the
    ''' resource text, then ": ", then " 42". The control must exist, because the first row of the
    ''' result is read without a check.
    ''' </summary>
    Private Sub VerDetalleControl(ByVal idControl As Integer)
        Dim dao As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim ds As DsControl

        Me.lblControl.Text = Me.GetGlobalResourceObject("Idioma", "lblControl") & ": " & Str(idControl)
        ds = dao.ConsultarControlPorIdControl(idControl)

        txtDetalleControl.Text = ds.TblControl.Item(0).detalleControl
    End Sub
    ''' <summary>
    ''' Sets each checkbox from the hidden lblSeleccion: "0" leaves it unchecked, and any other
    ''' text, including empty, checks it.
    ''' </summary>
    Protected Sub gvListaControles_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaControles.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkControl As CheckBox
            Dim Seleccion As Label
            chkControl = CType(e.Row.FindControl("chkControl"), CheckBox)
            Seleccion = CType(e.Row.FindControl("lblSeleccion"), Label)
            If Seleccion.Text = "0" Then

                chkControl.Checked = False
            Else
                chkControl.Checked = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves, then rebinds the threats and the controls. Because CargarAmenaza resets SelectedIndex
    ''' to 0, the list shown afterwards is the first threat's controls.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        GuardarControles()
        CargarAmenaza()
        LlenarDatosControles(CType(lblIdEmpresa.Text, Integer), gvAmenaza.DataKeys(gvAmenaza.SelectedIndex).Value)
    End Sub
    ''' <summary>
    ''' Collects each control row that is ticked or already linked, then handles each one in one of
    ''' three ways. A row with no link yet gets the threat-control pair found or created and added
    ''' to the scenario. A linked row that is now unticked loses its link and its scenario relation.
    ''' A linked row that is still ticked is left unchanged. Afterwards the scenario list and stage
    ''' state are refreshed.
    ''' </summary>
    Protected Sub GuardarControles()
        lblExito.Visible = False
        lblExitoNoHayControl.Visible = False
        Dim Sesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        idUsuario = Sesion.IdUsuario
        ' An empty label means no threat is selected, and the user is told to pick one.
        If lblIdEstudioAmenaza.Text <> "" Then
            lblSeleccionAmenaza.Visible = False
            idEstudioAmenaza = CType(lblIdEstudioAmenaza.Text, Integer)

            Dim dsEstudioAmenazaControl As DsEstudioAmenazaControl
            dsEstudioAmenazaControl = New DsEstudioAmenazaControl
            Dim index As Integer = 0
            Dim idAmenazaControl As Integer
            Dim idControl As Integer
            Dim chkSelecItem As CheckBox
            For Each gvRow As GridViewRow In gvListaControles.Rows
                If gvRow.RowType = DataControlRowType.DataRow Then
                    chkSelecItem = CType(gvRow.FindControl("chkControl"), CheckBox)
                    Dim lblEstudioAmenazaControl As Label
                    lblEstudioAmenazaControl = CType(gvRow.FindControl("lblIdEstudioAmenazaControl"), Label)
                    ' Rows that are neither ticked nor linked are skipped. Example: A ticked with
                    ' link 0, B unticked with link 57, C unticked with link 0; A and B are
                    ' collected and C is not.
                    If chkSelecItem.Checked Or lblEstudioAmenazaControl.Text <> "0" Then
                        ' A new row is added before its fields are set; index always points at it
                        ' because the table grows by one row per collected row.
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl.AddTblEstudioAmenazaControlRow(dsEstudioAmenazaControl.TblEstudioAmenazaControl.NewTblEstudioAmenazaControlRow)
                        ' An empty link label is treated like "0", meaning the control is not
                        ' linked yet.
                        If lblEstudioAmenazaControl.Text <> "" Then dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idEstudioAmenazaControl = CType(lblEstudioAmenazaControl.Text, Integer) Else dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idEstudioAmenazaControl = 0


                        Dim lblIdAmenazaControl As Label
                        lblIdAmenazaControl = CType(gvRow.FindControl("lblIdAmenazaControl"), Label)
                        idAmenazaControl = CType(lblIdAmenazaControl.Text, Integer)
                        ' Cell 1 holds the control id as text; non-numeric text fails the
                        ' conversion.
                        idControl = CType(CType(gvRow.Cells(1).Text, Integer), Integer)
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idEstudioAmenaza = idEstudioAmenaza
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idControl = idControl
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).seleccionado = chkSelecItem.Checked
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idAmenazaControl = idAmenazaControl
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idUsuario = idUsuario
                        index = index + 1
                    End If

                End If
            Next
            Dim servicio As ISistemaGestionRiesgosEtapaCuatro
            servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro), ISistemaGestionRiesgosEtapaCuatro)
            Try
                Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
                Dim daoAmenazaControl As DaoAmenazaControl = New DaoAmenazaControl
                Dim daoEstudioAmenazaEscenario As DaoEstudioAmenazaEscenario = New DaoEstudioAmenazaEscenario
                Dim daoEstudioEscenarioAmenazaControl As DaoEstudioEscenarioAmenazaControl = New DaoEstudioEscenarioAmenazaControl
                Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
                Dim dsAmenazaControl As DsAmenazaControl = New DsAmenazaControl
                Dim daoEstudioEscenario As DaoEstudioEscenario = New DaoEstudioEscenario
                Dim Dt_DatosRelacionAmenazaControl As DataSet
                ' Looked up once before the loop, since every collected row belongs to the same
                ' scenario.
                Dt_DatosRelacionAmenazaControl = daoEstudioEscenario.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(CInt(Me.drpEscenario.SelectedValue), CInt(Request("idEstudio")))
                Dim dao As audDaoEscenarioAmenazaControl = New audDaoEscenarioAmenazaControl
                For Each filaControl As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow In dsEstudioAmenazaControl.TblEstudioAmenazaControl
                    ' A link id of 0 means the row is not yet linked to this study-threat, whether
                    ' it is ticked or not.
                    If filaControl.idEstudioAmenazaControl = 0 Then
                        ' Cell 1 of the selected threat row holds the threat id; it is passed as
                        ' trimmed text.
                        dsAmenazaControl = daoAmenazaControl.ConsultarAmenazaControlPoridAmenazaAndidControlConDb(gvAmenaza.Rows(gvAmenaza.SelectedIndex).Cells(1).Text.Trim(), filaControl.idControl, dataBase)
                        Dim idAmenazaControl1 As Integer
                        ' With no existing threat-control pair, a row is built with id 0 and
                        ' saved, and the id returned by GuardarAmenazaControl is used. Otherwise
                        ' the id of the existing pair is reused.
                        If dsAmenazaControl.TblAmenazaControl.Count = 0 Then

                            dsAmenazaControl.TblAmenazaControl.AddTblAmenazaControlRow(dsAmenazaControl.TblAmenazaControl.NewTblAmenazaControlRow)
                            dsAmenazaControl.TblAmenazaControl.Item(0).idAmenazaControl = 0
                            dsAmenazaControl.TblAmenazaControl.Item(0).idAmenaza = gvAmenaza.Rows(gvAmenaza.SelectedIndex).Cells(1).Text.Trim()
                            dsAmenazaControl.TblAmenazaControl.Item(0).idControl = filaControl.idControl
                            idAmenazaControl1 = daoAmenazaControl.GuardarAmenazaControl(dsAmenazaControl, dataBase)

                        Else
                            idAmenazaControl1 = dsAmenazaControl.TblAmenazaControl.Item(0).idAmenazaControl
                        End If


                        dao.AgregarControlesporEscenarioyAmenaza(Dt_DatosRelacionAmenazaControl.Tables(0).Rows(0)("idEstudioEscenario"), filaControl.idEstudioAmenaza, idAmenazaControl1)

                        ' Me.idEstudioAmenaza equals filaControl.idEstudioAmenaza here, because
                        ' every collected row was given that value.
                        daoEstudioAmenaza.ActualizarHayControl(Me.idEstudioAmenaza, True, dataBase)

                        dao.ActualizarByPassdeTablaEstudioamenazaControlporEscenario(filaControl.idEstudioAmenaza)
                    ElseIf filaControl.seleccionado = False Then
                        dao.EliminarControlesporEscenarioyAmenaza(filaControl.idEstudioAmenazaControl)
                        Dim dsE As DsEstudioAmenazaEscenario
                        dsE = daoEstudioAmenazaEscenario.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(filaControl.idEstudioAmenaza, Dt_DatosRelacionAmenazaControl.Tables(0).Rows(0)("idEstudioEscenario"), dataBase)
                        ' Assumes the study-threat-scenario lookup returns at least one row.
                        daoEstudioEscenarioAmenazaControl.EliminarRelacionAmenazaControlEnEscenario(dsE.TblEstudioAmenazaEscenario(0).idEstudioAmenazaEscenario, dataBase)
                        daoEstudioAmenazaEscenario.ActualizarCamposDeEvaluacionPE(dsE.TblEstudioAmenazaEscenario(0).idEstudioAmenazaEscenario, dataBase)
                    End If
                Next
                ' ListarEscenario rebinds the dropdown, which moves the selection to the first
                ' item. The selected scenario is kept in a label and restored afterwards.
                ' validarEstados runs in between so it sees the updated count of unfinished
                ' scenarios.
                lblEscenarioSeleccionado.Text = Me.drpEscenario.SelectedValue
                ListarEscenario()
                validarEstados()
                Me.drpEscenario.SelectedValue = lblEscenarioSeleccionado.Text

                lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                gvListaControles.Focus()

            Catch ex As ExceptionLogicaNegocio
                ucErroresLN.Visible = True
                ucErroresLN.llenarErrores(ex)
                btnGuardar.Visible = True
            End Try

        Else
            lblSeleccionAmenaza.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSeleccionAmenazaObligatoria"))
            lblSeleccionAmenaza.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Returns False when a study-threat row has a null idControl, and also when the query throws.
    ''' It returns True otherwise, including when there are no rows.
    ''' </summary>
    Private Function AmenazaTieneControles() As Boolean
        Dim dao As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim ds As DataSet
        Dim i As Integer
        Try
            ds = dao.ConsultarEstudioAmenazaSinControl(idEstudio)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If IsDBNull(ds.Tables(0).Rows(i).Item("idControl")) Then
                    Return False
                End If
            Next i
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Exits at once in read-only mode; soloLectura was set by validarPermisos during this
    ''' request's Page_Load. The rows are collected with the same rules as GuardarControles, but the
    ''' whole set is passed to the service's GuardarNoHayControl in a single call.
    ''' </summary>
    Protected Sub btnGuardarNohayControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardarNohayControl.Click
        If soloLectura Then Exit Sub
        lblExito.Visible = False
        lblExitoNoHayControl.Visible = False
        Dim Sesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        idUsuario = Sesion.IdUsuario
        If lblIdEstudioAmenaza.Text <> "" Then
            lblSeleccionAmenaza.Visible = False
            idEstudioAmenaza = CType(lblIdEstudioAmenaza.Text, Integer)

            Dim dsEstudioAmenazaControl As DsEstudioAmenazaControl
            dsEstudioAmenazaControl = New DsEstudioAmenazaControl
            Dim index As Integer = 0
            Dim idAmenazaControl As Integer
            Dim idControl As Integer
            Dim chkSelecItem As CheckBox
            For Each gvRow As GridViewRow In gvListaControles.Rows
                If gvRow.RowType = DataControlRowType.DataRow Then
                    chkSelecItem = CType(gvRow.FindControl("chkControl"), CheckBox)
                    Dim lblEstudioAmenazaControl As Label
                    lblEstudioAmenazaControl = CType(gvRow.FindControl("lblIdEstudioAmenazaControl"), Label)
                    If chkSelecItem.Checked Or lblEstudioAmenazaControl.Text <> "0" Then
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl.AddTblEstudioAmenazaControlRow(dsEstudioAmenazaControl.TblEstudioAmenazaControl.NewTblEstudioAmenazaControlRow)
                        If lblEstudioAmenazaControl.Text <> "" Then dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idEstudioAmenazaControl = CType(lblEstudioAmenazaControl.Text, Integer) Else dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idEstudioAmenazaControl = 0


                        Dim lblIdAmenazaControl As Label
                        lblIdAmenazaControl = CType(gvRow.FindControl("lblIdAmenazaControl"), Label)
                        idAmenazaControl = CType(lblIdAmenazaControl.Text, Integer)
                        idControl = CType(CType(gvRow.Cells(1).Text, Integer), Integer)
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idEstudioAmenaza = idEstudioAmenaza
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idControl = idControl
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).seleccionado = chkSelecItem.Checked
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idAmenazaControl = idAmenazaControl
                        dsEstudioAmenazaControl.TblEstudioAmenazaControl(index).idUsuario = idUsuario
                        index = index + 1
                    End If
                End If
            Next
            Dim servicio As ISistemaGestionRiesgosEtapaCuatro
            servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro), ISistemaGestionRiesgosEtapaCuatro)
            Try
                servicio.GuardarNoHayControl(idEstudioAmenaza, dsEstudioAmenazaControl)
                lblExitoNoHayControl.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
                lblExitoNoHayControl.Visible = True
                ' After a successful "no control" save, the normal save button is disabled until a
                ' later request re-enables it.
                btnGuardar.Enabled = False
                gvListaControles.Focus()
            Catch ex As ExceptionLogicaNegocio
                ucErroresLN.Visible = True
                ucErroresLN.llenarErrores(ex)
                btnGuardarNohayControl.Visible = True
            End Try

        Else
            ' This branch reads a local resource key, while GuardarControles reads a global one
            ' for the same case.
            lblSeleccionAmenaza.Text = String.Format(Me.GetLocalResourceObject("lblSeleccionAmenaza"))
            lblSeleccionAmenaza.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two save paths exclusive: a ticked box disables the grid and the normal save, and
    ''' an unticked box does the reverse. The button that gets enabled still stays disabled in
    ''' read-only mode.
    ''' </summary>
    Protected Sub chkNoTieneControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNoTieneControl.CheckedChanged
        lblExito.Visible = False
        lblExitoNoHayControl.Visible = False
        If chkNoTieneControl.Checked Then
            gvListaControles.Enabled = False
            btnGuardarNohayControl.Enabled = Not soloLectura
            btnGuardar.Enabled = False
        Else
            gvListaControles.Enabled = True
            btnGuardarNohayControl.Enabled = False
            btnGuardar.Enabled = Not soloLectura
        End If
        chkNoTieneControl.Focus()

    End Sub

    ''' <summary>
    ''' Opens the controls maintenance page and passes the full context, including the
    ''' study-scenario id of the selected scenario. idEmpresa comes from the field, which Page_Load
    ''' restored from the label.
    ''' </summary>
    Protected Sub btnMantenimientoControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoControl.Click
        Dim daoEstudioEscenario As DaoEstudioEscenario = New DaoEstudioEscenario
        Dim Dt_DatosRelacionAmenazaControl As DataSet

        Dt_DatosRelacionAmenazaControl = daoEstudioEscenario.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(CInt(Me.drpEscenario.SelectedValue), CInt(Request("idEstudio")))

        Response.Redirect("~/Configuracion/ListarControles.aspx?" _
                          & "IdEmpresa=" & CStr(idEmpresa) & "&" _
                          & "PasoCuatroUno=" & Me.lblIdEstudioAmenaza.Text & "&" _
                          & "idUsuario=" & Request("idUsuario") & "&" _
                          & "modulo=" & "AR" & "&" _
                          & "id=" & Request("id") & "&" _
                          & "idEstudio=" & Request("idEstudio") & "&" _
                          & "idEscenario=" & Me.drpEscenario.SelectedValue & "&" _
                          & "idEstudioAmenaza=" & Me.lblIdEstudioAmenaza.Text & "&" _
                          & "idEstudioEscenario=" & Dt_DatosRelacionAmenazaControl.Tables(0).Rows(0)("idEstudioEscenario"))

    End Sub

    ''' <summary>
    ''' The selected value is compared with the integers 1 and 2 by implicit conversion; any other
    ''' value leaves the user on this page.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim opcion As String = Me.drpReportes.SelectedValue

        Select Case opcion
            Case 1
                Response.Redirect("~/Reportes/Etapa4/ReporteIdentificacionControlesPorAmenaza.aspx?" & _
                          "IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&" _
                          & "idUsuario=" & Request("idUsuario"))
            Case 2
                Response.Redirect("~/Reportes/Etapa4/ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios.aspx?" & _
                          "IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&" _
                          & "idUsuario=" & Request("idUsuario"))
        End Select
    End Sub

    ''' <summary>
    ''' Fills the study and company names from the first study row and flags an update when the
    ''' study is not finished.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim dsDatosEstudio As DsEstudio
        dsDatosEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio.Item(0).nombreEmpresa
        If dsDatosEstudio.TblEstudio.Item(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the ticks first, unless read-only, so they are not lost when the grid is rebound with
    ''' the search results. With no criterion chosen, nothing is searched.
    ''' </summary>
    Protected Sub btnBuscarControles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarControles.Click
        If Not soloLectura Then GuardarControles()
        Dim dao As audDaoEscenarioAmenazaControl = New audDaoEscenarioAmenazaControl
        Dim ds As DataSet

        Dim daoEstudioEscenario As DaoEstudioEscenario = New DaoEstudioEscenario
        Dim Dt_DatosRelacionAmenazaControl As DataSet
        Dt_DatosRelacionAmenazaControl = daoEstudioEscenario.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(CInt(Me.drpEscenario.SelectedValue), CInt(Request("idEstudio")))

        If rblCriterio.SelectedValue = "codigo" Then
            Dim codigoControl As Integer

            ' Only whole numbers are searched by code. Example: "12" searches, while "12a" shows
            ' the invalid-code message and keeps the current grid visible.
            If Integer.TryParse(txtCriterio.Text, codigoControl) Then
                ds = dao.ControlesPorAmenazayEscenario(idEmpresa, idEstudioAmenaza, Dt_DatosRelacionAmenazaControl.Tables(0).Rows(0)("idEstudioEscenario"), codigoControl, "")

                ' An empty result hides the grid and shows the not-found message instead of an
                ' empty table.
                If ds.Tables(0).Rows.Count <= 0 Then
                    gvListaControles.Visible = False
                    Me.lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    Me.lblCodigoNoValido.Visible = True
                Else
                    gvListaControles.DataSource = ds
                    gvListaControles.DataBind()
                    gvListaControles.Visible = True
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaControles.Visible = True
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            ' The description text is trimmed and passed as the description filter, with an empty
            ' code.
            ds = dao.ControlesPorAmenazayEscenario(idEmpresa, idEstudioAmenaza, Dt_DatosRelacionAmenazaControl.Tables(0).Rows(0)("idEstudioEscenario"), "", txtCriterio.Text.Trim)
            If ds.Tables(0).Rows.Count <= 0 Then
                gvListaControles.Visible = False
                Me.lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                Me.lblCodigoNoValido.Visible = True
            Else
                gvListaControles.DataSource = ds
                gvListaControles.DataBind()
                gvListaControles.Visible = True
                lblCodigoNoValido.Visible = False
            End If
        End If
        ' Hides the success message that the GuardarControles call above may have just shown.
        Me.lblExito.Visible = False
    End Sub
    ''' <summary>
    ''' Marks each scenario as finished when none of its threats lacks a control link, and as in
    ''' study otherwise. It then builds the dropdown text "id - description - status" and writes the
    ''' number of unfinished scenarios to lblEscenariosNoterminados. Example: scenarios 3 and 7,
    ''' where 7 has one threat without a link, give the label "1".
    ''' </summary>
    Protected Sub ListarEscenario()
        Dim dao As IDaoEscenarioArea
        Dim daoEstudioEscenario As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
        Dim DsEstudioEscenario As DsEstudioEscenario
        Dim servicio As ISistemaGestionRiesgosEtapaTres = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        dao = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioArea), IDaoEscenarioArea)
        DsEstudioEscenario = servicio.ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos(Request("idEstudio"))
        Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)

        Dim contadorSinControl As Integer = 0
        Dim dtE1 As DataSet
        For Each dr As DsEstudioEscenario.TblEstudioEscenarioRow In DsEstudioEscenario.TblEstudioEscenario.Rows
            dtE1 = daoEstudioEscenario.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(dr.idEscenario, CInt(Request("idEstudio")))

            Dim Dt_DatosRelacionAmenazaControl As DataSet
            ' Uses the idEmpresa and idEstudio fields, so they must be set before this runs;
            ' Page_Load sets them on the first request.
            Dt_DatosRelacionAmenazaControl = daoEstudioAmenazaControl.ConsultarAmenazasSinControles(idEmpresa, idEstudio, CInt(dr.idEscenario), CInt(dtE1.Tables(0).Rows(0)("idEstudioEscenario")))

            For Each Drow As DataRow In Dt_DatosRelacionAmenazaControl.Tables(0).Rows
                ' A null link id marks a threat with no control in this study-scenario; one such
                ' threat is enough to leave the scenario unfinished.
                If Drow("idEstudioEscenarioAmenazaControl") Is DBNull.Value Then
                    contadorSinControl += 1
                End If
            Next
            If contadorSinControl > 0 Then
                dr.seleccionado = False

            Else
                dr.seleccionado = True
            End If
            ' Reset for each scenario so counts from one scenario do not carry into the next.
            contadorSinControl = 0
        Next
        Dim Contador As Integer = 0
        Dim nroEscenariosNoTerminados As Integer = 0
        ' Cleared first, so it stays empty when every scenario is finished; validarEstados relies
        ' on that.
        lblEscenariosNoterminados.Text = ""
        For Each dr As DsEstudioEscenario.TblEstudioEscenarioRow In DsEstudioEscenario.TblEstudioEscenario.Rows
            If dr.seleccionado Then
                nroEscenariosNoTerminados = nroEscenariosNoTerminados + 1
                dr.estado_descripcionEscenario = CType(dr.idEscenario, String) & " - " & dr.descripcionEscenario & " - " & String.Format(Me.GetGlobalResourceObject("idioma", "lblTerminadoM"))
            Else
                dr.estado_descripcionEscenario = CType(dr.idEscenario, String) & " - " & dr.descripcionEscenario & " - " & String.Format(Me.GetGlobalResourceObject("idioma", "lblenEstudio"))
                Contador = Contador + 1
                ' Overwritten on each unfinished scenario, so after the loop it holds the total
                ' count.
                lblEscenariosNoterminados.Text = CType(Contador, String)
            End If
        Next
        drpEscenario.DataSource = DsEstudioEscenario
        drpEscenario.DataTextField = "estado_descripcionEscenario"
        drpEscenario.DataValueField = "idEscenario"
        ' DataBind selects the first item; callers that need a different scenario restore it
        ' afterwards, as GuardarControles does.
        drpEscenario.DataBind()
    End Sub

    ''' <summary>
    ''' A new scenario reloads its threats with the first one selected, that threat's controls, both
    ''' detail texts, and clears the search. The scenario needs at least one threat, and that threat
    ''' at least one control.
    ''' </summary>
    Private Sub drpEscenario_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpEscenario.SelectedIndexChanged
        CargarAmenaza()
        LlenarDatosControles(CType(lblIdEmpresa.Text, Integer), gvAmenaza.DataKeys(0).Value)
        VerDetalleAmenaza(gvAmenaza.Rows(0).Cells(1).Text.Trim)

        VerDetalleControl(gvListaControles.Rows(0).Cells(1).Text.Trim)
        Me.rblCriterio.ClearSelection()
        Me.txtCriterio.Text = ""
        Me.gvListaControles.Visible = True
        Me.lblCodigoNoValido.Visible = False
        lblExito.Visible = False

    End Sub

    ''' <summary>
    ''' Opens the auditor-notes list for the same company, study and step id.
    ''' </summary>
    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarToDos.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?" _
                      & "IdEmpresa=" & Request("idEmpresa") & "&" _
                      & "idEstudio=" & Request("idEstudio") & "&" _
                      & "id=" & Request("id") & "&" _
                      & "idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Shows Yes when the hidden lblTerminado holds "1", and No for any other text.
    ''' </summary>
    Private Sub gvAmenaza_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvAmenaza.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblTerminado As Label = CType(e.Row.FindControl("lblTerminado"), Label)
            Dim lblmostrarestado As Label = CType(e.Row.FindControl("lblSiNo"), Label)
            If lblTerminado.Text = "1" Then
                lblmostrarestado.Text = Me.GetGlobalResourceObject("Idioma", "lblSi")
            Else

                lblmostrarestado.Text = Me.GetGlobalResourceObject("Idioma", "lblNo")
            End If

        End If

    End Sub

    ''' <summary>
    ''' ASP.NET raises SelectedIndexChanging before this event, and that handler has already written
    ''' the new key into lblIdEstudioAmenaza. That is why this handler can read the label to get the
    ''' newly selected threat.
    ''' </summary>
    Private Sub gvAmenaza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAmenaza.SelectedIndexChanged
        LlenarDatosControles(CType(lblIdEmpresa.Text, Integer), CType(lblIdEstudioAmenaza.Text, Integer))
        VerDetalleControl(gvListaControles.Rows(0).Cells(1).Text.Trim)
        Me.rblCriterio.ClearSelection()
        Me.txtCriterio.Text = ""
        Me.gvListaControles.Visible = True
        Me.lblCodigoNoValido.Visible = False
    End Sub

    ''' <summary>
    ''' Stores the new threat's key and shows its detail. The control detail set here is refreshed
    ''' again by gvAmenaza_SelectedIndexChanged once the control grid has been rebound for the new
    ''' threat.
    ''' </summary>
    Private Sub gvAmenaza_SelectedIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSelectEventArgs) Handles gvAmenaza.SelectedIndexChanging
        lblIdEstudioAmenaza.Text = gvAmenaza.DataKeys(e.NewSelectedIndex).Value
        VerDetalleAmenaza(gvAmenaza.Rows(e.NewSelectedIndex).Cells(1).Text.Trim)
        VerDetalleControl(gvListaControles.Rows(0).Cells(1).Text.Trim)
        Me.rblCriterio.ClearSelection()
        Me.txtCriterio.Text = ""
        Me.gvListaControles.Visible = True
        Me.lblCodigoNoValido.Visible = False
    End Sub

    ''' <summary>
    ''' Reads the first returned row, so the threat id must exist.
    ''' </summary>
    Private Sub VerDetalleAmenaza(ByVal idAmenaza As Integer)
        Dim dao As IDaoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza), IDaoAmenaza)
        Dim ds As DsAmenaza
        ds = dao.ConsultarAmenazaPoridAmenaza(idAmenaza)
        txtDetalleAmenaza.Text = ds.TblAmenaza(0).detalleAmenaza
    End Sub

#End Region

End Class
