Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Data

''' <summary>
''' Lets the user choose which permanent-file requirements apply to a study by moving them between
''' two grids: the requirements available for the study type, and those already selected for the
''' company and study. On first load the page reads the ids from the query string, builds the master
''' page's menu and breadcrumb, binds both grids, colours the notes button and updates the site-map
''' step states. Every request re-runs validarPermisos, which disables the four move buttons for
''' some profiles or once stage 5 is finished. Each move button writes to the selection table,
''' re-binds both grids, marks the step state through SiteMapDao and calls ValidarEstados last,
''' because it reads the selected grid's row count.
''' </summary>
Public Class SelRequArchivoPermanente
    Inherits BasePage

    ''' <summary>
    ''' Taken from the query string in InicializarVariables, and taken again from Request at the
    ''' start of every button handler, so a value left from an earlier step is never used for a
    ''' write.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idUsuario As Integer
    ''' <summary>
    ''' Passed to CargarRequerimientosArchivoPermanente by the button handlers, but that method
    ''' reads the study type from the database itself, so this value does not change which rows are
    ''' listed.
    ''' </summary>
    Public idTipoEstudio As Integer
    Private db As IDataBase
    Private daoEstudioescenario As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioEscenario
    Private daoEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
    ''' <summary>
    ''' Dataset for the study row; only TblEstudio(0).idTipoEstudio is read, to choose the available
    ''' requirements.
    ''' </summary>
    Private Tipoestudio As LogicaNegocio.DsEstudio
    ''' <summary>
    ''' Query string that the master page appends to its menu links; rebuilt before each CargarMenu
    ''' call.
    ''' </summary>
    Private parametros As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            InicializarVariables()
            ' The connection and study type are loaded here so that the call below can pass the
            ' study's type.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            Dim _Master As EncabezadoAudap = Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            _Master.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            _Master.RutaPagina("0404020101", parametros)


            ' Both grids must be bound before ValidarEstados runs, since it branches on how many
            ' rows the selected grid has.
            CargarRequerimientosArchivoPermanente(Tipoestudio.TblEstudio(0).idTipoEstudio, idEmpresa, idEstudio)
            CargarRequerimientosArchivoPermanenteSeleccionados(idEmpresa, idEstudio)
            ValidarsiExistenToDos()
            ValidarEstados()
        End If
        ' Outside the IsPostBack block, so the button restrictions are applied again after every
        ' postback, not only on the first load.
        validarPermisos()
    End Sub
    Public Sub validarPermisos()
        Dim oDaoEstadosEtapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim oDsEstado As DataSet = oDaoEstadosEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        Dim oDaoEmpresaAndUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The profile is looked up for the user in the session and the company in the query
        ' string, not for the idUsuario parameter.
        Dim ods As DataSet = oDaoEmpresaAndUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect ends the response, so with no profile row the checks below are never
        ' reached.
        If ods.Tables(0).Rows.Count = 0 Then Response.Redirect("~/Public/SinPermisos.aspx")
        ' Profiles Gestor_de_empresa, Lider_del_equipo and 17 may only view; any profile is also
        ' locked when stage state EstadoE5 is "T". The report, notes and maintenance buttons stay
        ' enabled.
        If (ods.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ods.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ods.Tables(0).Rows(0).Item("idPerfil") = 17 Or oDsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T") Then
            btnSelUno.Enabled = False
            btnSelTodos.Enabled = False
            btndesSelUno.Enabled = False
            btndesSelTodos.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Turns btnAgregarToDos red while any note is still pending and green otherwise.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim existe As Boolean = False
        Dim oDaoAuditorias As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim Ods As DataSet
        Dim ods2 As DataSet
        Dim oDaoEmpresaAndUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ods3 As DataSet = oDaoEmpresaAndUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If ods3.Tables(0).Rows.Count = 0 Then Response.Redirect("~/Public/SinPermisos.aspx")
        ' Consultants and profile 17 see only the notes for the session user; every other profile
        ' gets the supervisor query for the whole study and step id.
        If ods3.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or ods3.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            Ods = oDaoAuditorias.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            Ods = oDaoAuditorias.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If



        ' The scan stops at the first row whose trimmed estado is "P"; with no rows the button
        ' stays green.
        For Each oDataRow As DataRow In Ods.Tables(0).Rows
            If Trim(oDataRow.Item("estado")) = "P" Then
                existe = True
                Exit For
            End If
        Next


        If existe = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' On the first request the ids are copied into the labels; the labels then carry them across
    ''' postbacks, and the second half reloads the fields from them, so an empty label leaves the
    ''' field at 0.
    ''' </summary>
    Private Sub InicializarVariables()
        If Not IsPostBack Then

            ' The Request indexer ignores key case, so "IdEmpresa" and "idEmpresa" read the same
            ' parameter.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.idEmpresa = Request("IdEmpresa")
            End If
            lblIdEmpresa.Text = Request("IdEmpresa")

            If Not IsNothing(Request("IdEstudio")) Then
                Me.idEstudio = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(Me.idEstudio)
            End If
            lblIdEstudio.Text = Request("IdEstudio")

        End If

        If lblIdEmpresa.Text <> "" Then
            Me.idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEstudio.Text <> "" Then
            Me.idEstudio = CInt(lblIdEstudio.Text)
        End If
    End Sub

    ''' <summary>
    ''' Fills the two header labels from the first row returned by the study service for the given
    ''' id.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim result As LogicaNegocio.DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        result = servicio.CargarEstudio(idEstudio)

        Me.lblNombreEstudio.Text = result.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = result.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Updates the site-map states after a change. If the selection is not empty and the highest
    ''' finished step is below the page's id, step 0404020102 is marked "T". For example, maximo 3
    ''' and id "5" gives 3 &lt; 5 and the update runs, while maximo 6 does nothing. With an empty
    ''' selection, 0404020101 is marked "T" instead. The menu is rebuilt after either update so it
    ''' shows the new state.
    ''' </summary>
    Sub ValidarEstados()
        Dim oDaoEstados As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim oDs As DataSet = oDaoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        If gvListaSeleccionReqArchPermanente.Rows.Count > 0 And oDs.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            Dim ODaoSite As New SiteMapDao
            ODaoSite.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404020102")

            Dim _Master As EncabezadoAudap = Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            _Master.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        ElseIf gvListaSeleccionReqArchPermanente.Rows.Count = 0 Then
            Dim ODaoSite As New SiteMapDao
            ODaoSite.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404020101")

            Dim _Master As EncabezadoAudap = Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            _Master.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        End If
    End Sub

    ''' <summary>
    ''' Unconditionally marks step 0404020101 as "T" under 040401 and reloads the menu; the handlers
    ''' then call ValidarEstados, which may also mark 0404020102.
    ''' </summary>
    Sub ActualizaEstadoParaIncluirReferencia()
        Dim ODaoSite As New SiteMapDao
        ODaoSite.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404020101")

        Dim _Master As EncabezadoAudap = Master
        parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
        _Master.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
    End Sub

    ''' <summary>
    ''' The parameters are overwritten from Request and the study type is read again from the
    ''' database, so the grid always reflects the ids and study type in the query string.
    ''' </summary>
    Private Sub CargarRequerimientosArchivoPermanente(ByVal IdTipoEstudio As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer)

        idEmpresa = Request("idEmpresa")
        idEstudio = Request("idEstudio")
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)

        Dim OAudDaoArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim Dt As DataTable
        Dt = OAudDaoArchivoPermanente.CargarRequerimientosArchivoPermanente(Tipoestudio.TblEstudio(0).idTipoEstudio, idEmpresa, idEstudio).Tables(0)
        ' The grid's DataKeys hold the requirement id of each row; the move handlers read them by
        ' row index.
        Me.gvListaReqArchPermanente.DataSource = Dt
        Me.gvListaReqArchPermanente.DataBind()
    End Sub

    Private Sub CargarRequerimientosArchivoPermanenteSeleccionados(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)

        idEmpresa = Request("idEmpresa")
        idEstudio = Request("idEstudio")
        Dim OAudDaoArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim Dt As DataSet
        Dt = OAudDaoArchivoPermanente.CargarRequerimientosSeleccionados(idEmpresa, idEstudio)
        Me.gvListaSeleccionReqArchPermanente.DataSource = Dt.Tables(0)
        Me.gvListaSeleccionReqArchPermanente.DataBind()
        ' With no selected rows a localized message is shown in place of the empty grid.
        If Dt.Tables(0).Rows.Count > 0 Then
            Me.lblNoSeleccionados.Visible = False
        Else
            Me.lblNoSeleccionados.Visible = True
            Me.lblNoSeleccionados.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoReqArchivoPermanenteSel"))
        End If
    End Sub
    ''' <summary>
    ''' Adds every checked available requirement to the selection.
    ''' </summary>
    Protected Sub btnSelUno_Click(sender As Object, e As EventArgs) Handles btnSelUno.Click
        idEmpresa = Request("idEmpresa")
        idEstudio = Request("idEstudio")
        Dim OAudDaoArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim contador As Integer
        contador = 0

        Dim i As Integer
        Dim row As GridViewRow
        For i = 0 To Me.gvListaReqArchPermanente.Rows.Count - 1
            row = Me.gvListaReqArchPermanente.Rows(i)
            If (CType(row.FindControl("chkArchPermanente"), CheckBox).Checked) Then
                Dim idReqArchPermanente As Integer = CInt(gvListaReqArchPermanente.DataKeys(i).Value)
                ' For each requirement id, company and study, the delete is called before the
                ' insert, so choosing a requirement that is already selected replaces its record
                ' rather than adding a second one beside it.
                OAudDaoArchivoPermanente.EliminarReqArchivoPermanenteSeleccion(idReqArchPermanente, idEmpresa, idEstudio)
                OAudDaoArchivoPermanente.InsertarReqArchivoPermaenteSeleccionados(idReqArchPermanente, idEmpresa, idEstudio)
                contador = contador + 1
            End If
        Next
        ' With nothing checked a localized message asks for a selection, but the grids and states
        ' are still refreshed below.
        If contador = 0 Then
            Me.lblRequerimientoSeleccionObligatorio.Text = String.Format(GetGlobalResourceObject("idioma", "SeleccioneunRequerimiento"))
            Me.lblRequerimientoSeleccionObligatorio.Visible = True
        Else
            Me.lblRequerimientoSeleccionObligatorio.Visible = False
        End If
        ' Re-binding both grids before ValidarEstados lets it see the new selection count.
        CargarRequerimientosArchivoPermanente(idTipoEstudio, idEmpresa, idEstudio)
        CargarRequerimientosArchivoPermanenteSeleccionados(idEmpresa, idEstudio)
        ActualizaEstadoParaIncluirReferencia()
        ValidarEstados()

    End Sub


    ''' <summary>
    ''' Adds every row of the available grid without looking at the check boxes, using the same
    ''' delete-then-insert step as btnSelUno.
    ''' </summary>
    Protected Sub btnSelTodos_Click(sender As Object, e As EventArgs) Handles btnSelTodos.Click
        idEmpresa = Request("idEmpresa")
        idEstudio = Request("idEstudio")
        Dim OAudDaoArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim i As Integer

        For i = 0 To Me.gvListaReqArchPermanente.Rows.Count - 1

            Dim row As GridViewRow = Me.gvListaReqArchPermanente.Rows(i)
            Dim idReqArchPermanente As Integer = CInt(gvListaReqArchPermanente.DataKeys(i).Value)
            OAudDaoArchivoPermanente.EliminarReqArchivoPermanenteSeleccion(idReqArchPermanente, idEmpresa, idEstudio)
            OAudDaoArchivoPermanente.InsertarReqArchivoPermaenteSeleccionados(idReqArchPermanente, idEmpresa, idEstudio)

        Next
        ' Here the state update comes before the re-bind; ValidarEstados still runs last, after
        ' the selected grid has been rebound.
        ActualizaEstadoParaIncluirReferencia()
        CargarRequerimientosArchivoPermanente(idTipoEstudio, idEmpresa, idEstudio)
        CargarRequerimientosArchivoPermanenteSeleccionados(idEmpresa, idEstudio)
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Removes every requirement currently bound in the selected grid, after which ValidarEstados
    ''' finds zero rows and marks 0404020101.
    ''' </summary>
    Protected Sub btndesSelTodos_Click(sender As Object, e As EventArgs) Handles btndesSelTodos.Click
        idEmpresa = Request("idEmpresa")
        idEstudio = Request("idEstudio")
        Dim OAudDaoArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim i As Integer

        For i = 0 To Me.gvListaSeleccionReqArchPermanente.Rows.Count - 1
            Dim row As GridViewRow = Me.gvListaSeleccionReqArchPermanente.Rows(i)
            Dim idReqArchPermanente As Integer = CInt(gvListaSeleccionReqArchPermanente.DataKeys(i).Value)
            OAudDaoArchivoPermanente.EliminarReqArchivoPermanenteSeleccion(idReqArchPermanente, idEmpresa, idEstudio)

        Next
        CargarRequerimientosArchivoPermanente(idTipoEstudio, idEmpresa, idEstudio)
        CargarRequerimientosArchivoPermanenteSeleccionados(idEmpresa, idEstudio)
        ActualizaEstadoParaIncluirReferencia()
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Removes only the checked rows of the selected grid; with none checked the same message as
    ''' btnSelUno is shown.
    ''' </summary>
    Protected Sub btndesSelUno_Click(sender As Object, e As EventArgs) Handles btndesSelUno.Click
        idEmpresa = Request("idEmpresa")
        idEstudio = Request("idEstudio")
        Dim contador As Integer
        contador = 0
        Dim OAudDaoArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim i As Integer
        Dim row As GridViewRow
        For i = 0 To Me.gvListaSeleccionReqArchPermanente.Rows.Count - 1
            row = Me.gvListaSeleccionReqArchPermanente.Rows(i)
            ' The check box in the selected grid has its own id, different from the one in the
            ' available grid.
            If (CType(row.FindControl("Chkdesselarchpermanente"), CheckBox).Checked) Then
                Dim idReqArchPermanente As Integer = CInt(gvListaSeleccionReqArchPermanente.DataKeys(i).Value)
                OAudDaoArchivoPermanente.EliminarReqArchivoPermanenteSeleccion(idReqArchPermanente, idEmpresa, idEstudio)
                contador = contador + 1
            End If
        Next
        If contador = 0 Then
            Me.lblRequerimientoSeleccionObligatorio.Text = String.Format(GetGlobalResourceObject("idioma", "SeleccioneunRequerimiento"))
            Me.lblRequerimientoSeleccionObligatorio.Visible = True
        Else
            Me.lblRequerimientoSeleccionObligatorio.Visible = False
        End If
        CargarRequerimientosArchivoPermanente(idTipoEstudio, idEmpresa, idEstudio)
        CargarRequerimientosArchivoPermanenteSeleccionados(idEmpresa, idEstudio)
        ActualizaEstadoParaIncluirReferencia()
        ValidarEstados()
    End Sub

    Protected Sub btnMantenimientoReqArchPermanente_Click(sender As Object, e As EventArgs) Handles btnMantenimientoReqArchPermanente.Click
        ' Opens requirement maintenance, passing the current ids and modulo=AR.
        Response.Redirect("~/audConfiguracion/ListarReqArchivoPermanente.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=" & "AR")
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Opens the report of the selected requirements for the same company, study, step and
        ' user.
        Response.Redirect("~/Reportes/audEtapa2/ReqArchivoPermanenteSeleccionado.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Opens the notes list for this step, the list that ValidarsiExistenToDos checks.
        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
