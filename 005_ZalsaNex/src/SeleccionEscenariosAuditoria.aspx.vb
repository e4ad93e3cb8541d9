Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocioImpl.GestorSGR
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.GestionarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria


''' <summary>
''' Page that lists the scenarios for an audit study's scenario type in a grid with one checkbox per
''' row. It saves which scenarios are selected. It then refreshes the menu states and whether saving
''' is allowed, based on the saved selection, the stage closure state and the user's profile.
''' </summary>
Public Class SeleccionEscenariosAuditoria
    Inherits BasePage

    ''' <summary>
    ''' Company id for the current request. It is restored from lblIdEmpresa on each postback
    ''' because page fields are not kept between requests.
    ''' </summary>
    Private idEmpresa As Integer

    Dim gestorEstudio As GestorEstudio = GestorEstudio.getInstance
    ''' <summary>
    ''' Database service. It is set in Page_Load only on the first load, and set again in
    ''' btnGuardar_Click and btnMantenimientoEscenarios_Click before they use it, because each
    ''' request builds a new page instance.
    ''' </summary>
    Dim db As IDataBase
    Private daoEstudioescenario As New DaoEstudioEscenario()
    Private daoEstudio As New DaoEstudio()

    ''' <summary>
    ''' Study data read by idEstudio. The idTipoEstudio of its first row selects the scenario type.
    ''' Each handler that needs it reloads it, because it is not kept across postbacks.
    ''' </summary>
    Private Tipoestudio As DsEstudio

    ''' <summary>
    ''' On the first load it resolves the scenario type, builds the menu and breadcrumb, and fills
    ''' the grid and the name labels. On every request it restores idEmpresa and reapplies stage
    ''' states and permissions before any click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on each request so that errors from a previous save disappear unless
        ' btnGuardar_Click shows them again.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

            Dim audDaoEscenarios As New audDaoEscenarios


            Dim dsTipoEscenario As DataSet

            ' Only the first row of this result is used, as idTipoEscenario, so the study's audit
            ' type must map to at least one scenario type.
            dsTipoEscenario = audDaoEscenarios.ConsultarTipoEscenarioporTipoAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio)

            'Se incluye el menú y la ruta en cada página automáticamente.
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The company, user and study parameters are passed on so the menu links keep the same
            ' context.
            Dim strQueryString As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, strQueryString, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("0404010102", strQueryString)

            ' Without an IdEmpresa parameter, the grid and names are not filled and lblIdEmpresa
            ' receives the field's default of 0.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")

                LlenarDatosEscenarios(Request("IdEmpresa"), dsTipoEscenario.Tables(0).Rows(0).Item("idTipoEscenario"))

                obtenerNombreEmpresaAndEstudio(Request("idEstudio"))
            End If

            ' Keeps the company id in the label so it survives postbacks through view state.
            Me.lblIdEmpresa.Text = idEmpresa
        End If

        If Me.lblIdEmpresa.Text <> "" Then
            idEmpresa = Me.lblIdEmpresa.Text
        End If

        'Validar permisos en pantallas
        validarEstados()
        ' Runs after validarEstados on every request, so the save button's state reflects the
        ' current closure and profile data.
        validarPermisos()
    End Sub

    ''' <summary>
    ''' Updates the menu states from two facts: whether the study has saved scenarios, and how the
    ''' highest finished step compares to the id parameter. With none saved, the range ends at
    ''' 0404010102. With some saved and the step below id, it ends at 0404010103. Otherwise nothing
    ''' changes. Each update reloads the menu so it shows the new states.
    ''' </summary>
    Public Sub validarEstados()

        'Dao del menú
        Dim siteMapDao As New SiteMapDao()
        Dim audDaoEstadosEtapas As New audDaoEstadosEtapas
        Dim dsestudiosescenario As DsEstudioEscenario
        Dim dsmaximo As DataSet

        'Consulta la etapa 4 para saber en cual paso se encuentra
        dsmaximo = audDaoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        dsestudiosescenario = daoEstudioescenario.ConsultarEscenariosPorIdEstudio(Request("idEstudio"), "")

        'Valida si tiene escenarios grabados en la pantalla
        If dsestudiosescenario.TblEstudioEscenario.Rows.Count <= 0 Then
            siteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010102")
            'Actualiza el menú
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strQueryString As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, strQueryString, Request("idEstudio"), Request("idEmpresa"))
            'No tiene escenarios marcados
        ElseIf dsmaximo.Tables(0).Rows(0)("maximo") < Trim(Request("id")) And dsestudiosescenario.TblEstudioEscenario.Rows.Count > 0 Then
            siteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010103")
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strQueryString As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, strQueryString, Request("idEstudio"), Request("idEmpresa"))
        End If


    End Sub

    ''' <summary>
    ''' Disables saving for the three named profiles, for profile id 17, or when the stage closure's
    ''' EstadoE5 is T. A session user with no profile for the company is sent to SinPermisos.aspx.
    ''' </summary>
    Public Sub validarPermisos()


        'Valida que solo pueda seleccionar escenarios cuando no tenga cerrada la actividad
        Dim daoCierre As New audDaoCierreEtapas

        ' Only EstadoE5 from the first row of this result is read.
        Dim dsprocesode As DataSet = daoCierre.ConsultarEstadoEtapa(Request("idEstudio"))

        'Valida el perfil con que ingresa y si el módulo se encuentra cerrado
        Dim dsUsuarios As DataSet
        Dim daoUsuario As New DaoUsuario()

        'El perfil se consulta para el usuario de la sesión
        Dim sesion As Sesion = Session(DATOS_SESION)

        ' The profile comes from the session user, not from the idUsuario query parameter, and
        ' only the first returned row is checked.
        dsUsuarios = daoUsuario.PerfilUsuario(sesion.IdUsuario, Request("idEmpresa"), 0)

        If dsUsuarios.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with a single argument ends the response, so the row access below
            ' is skipped when the user has no profile.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Pregunta si el usuario tiene perfiles Consultor, se le desactiva el botón Guardar
        If dsUsuarios.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsUsuarios.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsUsuarios.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or dsUsuarios.Tables(0).Rows(0)("idPerfil") = 17 Or dsprocesode.Tables(0).Rows(0)("EstadoE5") = "T" Then
            Me.btnGuardar.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Fills the study and company name labels from the first row of the loaded study. It reads the
    ''' idEmpresa field, so Page_Load sets that field before calling this method.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim estudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim daoEmpresa As New DaoEmpresa

        Dim dsestudios As DsEstudio = estudio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = dsestudios.TblEstudio.Item(0).nombreEstudio()

        Dim esEjemplo As Integer = daoEmpresa.EmpresaEjemplo(idEmpresa)

        ' Any positive count marks the company as a sample, and the localized lblEjemplo text is
        ' appended after a hyphen.
        If esEjemplo > 0 Then
            Me.lblNombreEmpresa.Text = dsestudios.TblEstudio.Item(0).nombreEmpresa() & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            Me.lblNombreEmpresa.Text = dsestudios.TblEstudio.Item(0).nombreEmpresa()
        End If


    End Sub

    ''' <summary>
    ''' Loads the scenarios for the given type, company and study and binds them to the grid. With
    ''' no rows, it hides the panel and the save button and shows the NoEscenariosRiesgo text.
    ''' </summary>
    Private Sub LlenarDatosEscenarios(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer)
        Dim estudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dSEscenario As DsEstudioEscenario

        ' Scenario type 4 is queried with 1 as the last argument; every other type is queried with
        ' an empty string.
        If idTipoEscenario = 4 Then
            dSEscenario = estudio.ConsultarEscenariosEstudios(idTipoEscenario, idEmpresa, Request("idEstudio"), 1)
        Else
            dSEscenario = estudio.ConsultarEscenariosEstudios(idTipoEscenario, idEmpresa, Request("idEstudio"), "")
        End If

        If dSEscenario.TblEstudioEscenario.Rows.Count > 0 Then
            Me.PanelEscenarios.Visible = True
            Me.btnGuardar.Visible = True
            Me.lblNoEscenarios.Visible = False
        Else
            Me.PanelEscenarios.Visible = False
            Me.btnGuardar.Visible = False
            Me.lblNoEscenarios.Text = String.Format(GetGlobalResourceObject("idioma", "NoEscenariosRiesgo"))
            Me.lblNoEscenarios.Visible = True
        End If


        ' The grid is bound even when empty, and gvListaEscenario_RowDataBound runs for each data
        ' row it creates.
        Me.gvListaEscenario.DataSource = dSEscenario
        Me.gvListaEscenario.DataBind()
        Me.gvListaEscenario.Visible = True

    End Sub

    ''' <summary>
    ''' Builds a DsEstudioEscenario from the grid and applies it. New rows that are checked are
    ''' inserted, and saved rows that are unchecked are deleted in cascade. It then reloads the grid
    ''' and shows either success or the message that a selection is mandatory.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim chkEscenario As CheckBox
        Dim daoEstudioescenario As DaoEstudioEscenario
        Dim dSEscenarioS As New DsEstudioEscenario()
        ' Position of the next row to add to TblEstudioEscenario. Rows are appended in order and
        ' filled in by this position.
        Dim index As Integer = 0
        Dim idEscenario As Integer
        Dim idUsuario As Integer

        Dim sesion As Sesion = Session(DATOS_SESION)

        'Obtiene el usuario de la sesión
        idUsuario = sesion.IdUsuario

        daoEstudioescenario = New DaoEstudioEscenario()
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        For Each row As GridViewRow In gvListaEscenario.Rows
            If row.RowType = DataControlRowType.DataRow Then
                chkEscenario = row.FindControl("chkEscenario")

                ' The label holds the saved id, or 0 when the scenario is not saved. A row is
                ' collected when it is checked or already saved, so an unchecked saved row still
                ' reaches the delete branch.
                Dim lblIdEstudioEscenario As Label = row.FindControl("lblIdEstudioEscenario")

                'Valida si el escenario se le dio clic o se modifica en la pantalla
                If chkEscenario.Checked Or lblIdEstudioEscenario.Text <> "0" Then
                    'añado una fila en el dataset
                    dSEscenarioS.TblEstudioEscenario.AddTblEstudioEscenarioRow(dSEscenarioS.TblEstudioEscenario.NewTblEstudioEscenarioRow)

                    ' Example: a saved id of 12 that the user unchecked gives idEstudioEscenario
                    ' 12 and seleccionado False, which leads to its deletion.
                    If lblIdEstudioEscenario.Text <> "0" Then
                        dSEscenarioS.TblEstudioEscenario(index).idEstudioEscenario = lblIdEstudioEscenario.Text
                    Else
                        dSEscenarioS.TblEstudioEscenario(index).idEstudioEscenario = 0
                    End If


                    ' The scenario id is read from the text of the grid's second cell, so that
                    ' column must stay in that position.
                    idEscenario = row.Cells(1).Text
                    dSEscenarioS.TblEstudioEscenario(index).idEscenario = idEscenario

                    dSEscenarioS.TblEstudioEscenario(index).idEstudio = Request("idEstudio")
                    dSEscenarioS.TblEstudioEscenario(index).seleccionado = chkEscenario.Checked

                    dSEscenarioS.TblEstudioEscenario(index).idUsuario = idUsuario

                    index = index + 1
                End If
            End If
        Next

        ' Only ExceptionLogicaNegocio is caught here; any other exception propagates.
        Try

            For Each row As DsEstudioEscenario.TblEstudioEscenarioRow In dSEscenarioS.TblEstudioEscenario.Rows
                ' Rows with id 0 reach this point only when checked, so every new row is inserted.
                ' Saved rows that are still checked are left as they are.
                If row.idEstudioEscenario = 0 Then
                    If row.seleccionado Then
                        'Inserta el estudio cuando no existe el escenario
                        daoEstudioescenario.InsertarEstudioEscenario(row, db)

                        'Actualiza los estados del menú
                        Dim siteMapDao As New SiteMapDao()

                        ' The menu states are updated after each insert, so several new rows
                        ' repeat the same update.
                        siteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010103")
                        'Actualiza el menú
                        Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                        Dim strQueryString As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
                        encabezado.CargarMenu("0404", 8, strQueryString, Request("idEstudio"), Request("idEmpresa"))
                    End If

                    'Actualiza
                ElseIf row.seleccionado = False Then
                    'Elimina el estudio cuando existe el escenario
                    daoEstudioescenario.EliminarEstudioEscenarioCascada(row.idEstudioEscenario)

                    Dim siteMapDao As New SiteMapDao()

                    siteMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010103")
                    'Actualiza el menú
                    Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    Dim strQueryString As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
                    encabezado.CargarMenu("0404", 8, strQueryString, Request("idEstudio"), Request("idEmpresa"))
                End If
            Next

            ' Reloaded here because the field set during the first load does not exist in this
            ' postback's page instance.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

            Dim audDaoEscenarios As New audDaoEscenarios


            Dim dsTipoEscenario As DataSet

            dsTipoEscenario = audDaoEscenarios.ConsultarTipoEscenarioporTipoAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio)

            ' Rebinding refreshes the id labels, so a later save sees the newly stored ids.
            LlenarDatosEscenarios(Request("IdEmpresa"), dsTipoEscenario.Tables(0).Rows(0).Item("idTipoEscenario"))

            'Realiza la validación de los escenarios guardados
            dSEscenarioS = daoEstudioescenario.ConsultarEscenariosPorIdEstudio(Request("idEstudio"), "")

            ' Checks the stored result after the changes. An empty result means nothing is
            ' selected, either because nothing was checked or because every scenario was removed.
            If dSEscenarioS.TblEstudioEscenario.Rows.Count <= 0 Then
                Me.lblError.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSeleccionEscenarioObligatoria"))
                Me.lblError.Visible = True
                Me.lblExito.Visible = False
            Else
                Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                Me.lblExito.Visible = True
                Me.lblError.Visible = False
            End If

            ' Run again so the menu states reflect the new selection. validarPermisos is not
            ' called again here.
            validarEstados()

        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            ' The error control lists the business errors, and the save button is made visible
            ' again in case the reload had hidden it.
            Me.ucErroresLN.llenarErrores(ex)

            Me.btnGuardar.Visible = True

        End Try

    End Sub

    ''' <summary>
    ''' Pre-checks each row whose scenario is already saved for the study, meaning its id label is
    ''' not 0, so saved selections appear checked.
    ''' </summary>
    Protected Sub gvListaEscenario_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEscenario.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkEscenario As CheckBox = e.Row.FindControl("chkEscenario")
            Dim lblIdEstudioEscenario As Label = e.Row.FindControl("lblIdEstudioEscenario")

            If lblIdEstudioEscenario.Text <> "0" Then
                chkEscenario.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the scenario type the same way Page_Load does. It then redirects to
    ''' ListarEscenarios.aspx with the company, user, id, study, module AR, scenario type and audit
    ''' type.
    ''' </summary>
    Protected Sub btnMantenimientoEscenarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoEscenarios.Click

        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
        Dim audDaoEscenarios As New audDaoEscenarios

        Dim dsTipoEscenario As DataSet

        dsTipoEscenario = audDaoEscenarios.ConsultarTipoEscenarioporTipoAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio)

        Response.Redirect("~/Configuracion/ListarEscenarios.aspx?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id") + "&idEstudio=" + Request("idEstudio") + "&modulo=" + "AR" + "&idTipoEscenario=" & dsTipoEscenario.Tables(0).Rows(0).Item("idTipoEscenario") & "&idTipoAuditoria=" & Tipoestudio.TblEstudio(0).idTipoEstudio)
    End Sub

End Class
