Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Lets the user build a study's list of selected audit objectives by moving objectives between an
''' available grid (gvListaObjetivos) and a selected grid (gvListaSeleccionObjetivos), saving each
''' move through audDaoObjetivosAuditoria. Every request reads empresa, estudio, usuario and step id
''' from the query string. The study row is reloaded in each handler because page fields do not
''' survive a postback. After any change, validarEstados and BorrarObjetivoSeleccion update the
''' sitemap step states and rebuild the master menu, depending on whether selected rows remain. A
''' search box can narrow the available grid by numeric code or by description.
''' </summary>
Public Class ObjetivosdelaAuditoria
    Inherits BasePage

#Region "Atributos"

    ''' <summary>
    ''' These start at zero on every request. Handlers may overwrite idEmpresa and idEstudio from
    ''' the hidden labels, but the DAO calls read the query string instead.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    Private idObjetivo As Integer
    Private idUsuario As Integer
    Dim db As IDataBase
    Dim estudioEscenarioDao As DaoEstudioEscenario = New DaoEstudioEscenario()
    Dim estudioDao As DaoEstudio = New DaoEstudio()
    ''' <summary>
    ''' Holds the study row loaded by ConsultarDatosPoridEstudio. CargarObjetivos reads it directly,
    ''' so it must be loaded earlier in the same request.
    ''' </summary>
    Private Tipoestudio As DsEstudio
#End Region

#Region "Metodos"

    ''' <summary>
    ''' The first request does the full setup. validarEstados also runs on every postback, where the
    ''' selected grid is the one restored from view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = estudioDao.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim Vinculo As String
            ' For example, idEmpresa=3, idUsuario=7 and idEstudio=12 give
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12", so menu links keep the same context.
            Vinculo = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")

            encabezado.CargarMenu("0404", 8, Vinculo, Request("idEstudio"), Request("IdEmpresa"))

            'Pasamos el código de la ruta del sitemap y que seleccione el otro item del menú

            encabezado.RutaPagina("0404010101", Vinculo)

            obtenerNombreEmpresaAndEstudio(Request("idEstudio"))

            ' Assumes the study query returned at least one row; TblEstudio(0) is read without a
            ' check.
            CargarObjetivos(Tipoestudio.TblEstudio(0).idTipoEstudio)
            ' CargarObjetivosSel calls validarEstados itself, so on first load the state check
            ' runs twice: once here and once below.
            CargarObjetivosSel(idEmpresa, idEstudio)

            validarPermisos()
        End If
        validarEstados()
    End Sub

    ''' <summary>
    ''' Syncs the sitemap step with the selected grid. If rows are selected and the highest finished
    ''' step ("maximo") is below the query-string id, it marks node "0404010102", rebuilds the menu
    ''' and sets the audit status to "EA". If nothing is selected, it marks "0404010101" instead. If
    ''' rows exist but maximo is already at or above id, nothing changes. For example, maximo 3 with
    ''' id 5 takes the first branch.
    ''' </summary>
    Public Sub validarEstados()

        Dim daoTerminados As New audDaoEstadosEtapas
        Dim ds As DataSet = daoTerminados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' VB's And does not short-circuit, so Rows(0) is read even when the grid is empty; the
        ' query must return at least one row.
        If gvListaSeleccionObjetivos.Rows.Count > 0 And ds.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim sitemap2 As Core.Seguridad.Dao.SiteMapDao = Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            sitemap2.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404010102")
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim Vinculo As String
            Vinculo = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, Vinculo, Request("idEstudio"), Request("idEmpresa"))
            Dim daocierre As New audDaoCierreEtapas
            daocierre.ActualizarEstadoAuditoria(Request("idEstudio"), "EA")
        ElseIf gvListaSeleccionObjetivos.Rows.Count = 0 Then
            Dim sitemap2 As Core.Seguridad.Dao.SiteMapDao = Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            sitemap2.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404010101")
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim Vinculo As String
            Vinculo = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, Vinculo, Request("idEstudio"), Request("idEmpresa"))

        End If
    End Sub

    ''' <summary>
    ''' Disables all four move buttons when the user's profile is Gestor de empresa, Lider del
    ''' equipo, Consultor or 17, or when EstadoE5 is "T". The buttons stay enabled only for other
    ''' profiles while that stage is open.
    ''' </summary>
    Public Sub validarPermisos()

        'Obtenemos el estado del encabezado total

        Dim daoEstadoAuditoria As New audDaoCierreEtapas
        Dim dsEstado As DataSet = daoEstadoAuditoria.ConsultarEstadoEtapa(Request("idEstudio"))

        'Obtenemos el tipo de perfil
        Dim objDatos As DaoUsuario = New DaoUsuario()
        Dim dsTipoPerfil As DataSet

        ' The user comes from the session object, not from the idUsuario query value.
        dsTipoPerfil = objDatos.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Nothing)

        If dsTipoPerfil.Tables(0).Rows.Count = 0 Then
            ' With this overload, Redirect ends the response, so the Rows(0) reads below are not
            ' reached when the profile table is empty.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If dsTipoPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsTipoPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsTipoPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or dsTipoPerfil.Tables(0).Rows(0)("idPerfil") = 17 Or dsEstado.Tables(0).Rows(0)("EstadoE5") = "T" Then
            btndesSelUno.Enabled = False
            btndesSelTodos.Enabled = False
            btnSelUno.Enabled = False
            btnSelTodos.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the study and company labels. When EmpresaEjemplo returns a count above zero, the
    ''' company name gets "-" plus the localized lblEjemplo text.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim SGR As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim empresaDao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim totalEmpresasEjemplo As Integer
        Dim datosEstudio As DsEstudio = SGR.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = datosEstudio.TblEstudio(0).nombreEstudio
        totalEmpresasEjemplo = empresaDao.EmpresaEjemplo(Request("idEmpresa"))
        If totalEmpresasEjemplo > 0 Then
            lblNombreEmpresa.Text = datosEstudio.TblEstudio(0).nombreEmpresa + "-" + String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = datosEstudio.TblEstudio(0).nombreEmpresa
        End If


    End Sub

    ''' <summary>
    ''' The parameter picks the DAO method: type 2 uses the Procesos variant, others use the general
    ''' one. Both calls read the type again from Tipoestudio. The empty strings fill the code and
    ''' description slots that btnBuscarControles_Click fills for a search.
    ''' </summary>
    Private Sub CargarObjetivos(ByVal IdTipoEstudio As Integer)

        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria
        Dim tbObjetivosAuditoria As DataTable
        If IdTipoEstudio = 2 Then
            tbObjetivosAuditoria = ObjetivosAuditoria.CargarObjetivosAuditoriaProcesos(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), "", "").Tables(0)
        Else
            tbObjetivosAuditoria = ObjetivosAuditoria.CargarObjetivosAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), "", "").Tables(0)
        End If

        Dim daoObje As New audDaoObjetivosAuditoria
        Dim DsObjSel As DataSet = daoObje.CargarObjetivosAuditoriaSeleccionados(Request("idEmpresa"), Request("idEstudio"))


        ' Reduces to "either list has rows": the panel shows unless both the available and the
        ' selected lists are empty.
        If (tbObjetivosAuditoria.Rows.Count > 0 And DsObjSel.Tables(0).Rows.Count > 0) Or tbObjetivosAuditoria.Rows.Count > 0 Or DsObjSel.Tables(0).Rows.Count > 0 Then
            PanelObjetivos.Visible = True
            lblNoObjetivosSeleccion.Visible = False

        ElseIf tbObjetivosAuditoria.Rows.Count = 0 And DsObjSel.Tables(0).Rows.Count = 0 Then
            PanelObjetivos.Visible = False
            lblNoObjetivosSeleccion.Text = String.Format(GetGlobalResourceObject("idioma", "NoObjetivosdeAuditoria"))
            lblNoObjetivosSeleccion.Visible = True

        End If

        ' Binding happens in both branches, so the grid is refreshed even while the panel is
        ' hidden.
        gvListaObjetivos.DataSource = tbObjetivosAuditoria
        gvListaObjetivos.DataBind()

    End Sub

    ''' <summary>
    ''' The body reads empresa and estudio from the query string, not from the parameters. The grid
    ''' must be bound before validarEstados, because that check counts its rows.
    ''' </summary>
    Private Sub CargarObjetivosSel(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)

        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria

        Dim tbObjetivosAuditoria As DataSet = ObjetivosAuditoria.CargarObjetivosAuditoriaSeleccionados(Request("idEmpresa"), Request("idEstudio"))

        gvListaSeleccionObjetivos.DataSource = tbObjetivosAuditoria.Tables(0)
        gvListaSeleccionObjetivos.DataBind()

        validarEstados()

    End Sub

    ''' <summary>
    ''' Inserts one selection. On success (a result above zero) it rechecks the step state. At this
    ''' point the selected grid still shows its rows from before the insert.
    ''' </summary>
    Private Sub CrearObjetivosSeleccionados(ByVal IdObjetivoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

        ' The query-string values reach the DAO; the label values only change the local
        ' parameters.
        Dim guardo As Integer = ObjetivosAuditoria.CrearObjetivoSeleccion(IdObjetivoAuditoria, Request("idEmpresa"), Request("idEstudio"))

        If guardo > 0 Then
            validarEstados()
        End If

    End Sub

    ''' <summary>
    ''' Deletes one selection, then sets the step state from the selected grid as it was bound
    ''' before the deletion. For example, deleting one of three rows still sees 3 rows, so node
    ''' "0404010102" is marked. Node "0404010101" is marked only when the grid already showed no
    ''' rows.
    ''' </summary>
    Private Sub BorrarObjetivoSeleccion(ByVal IdObjetivoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

        Dim delete As Integer = ObjetivosAuditoria.BorrarObjetivoSeleccion(IdObjetivoAuditoria, Request("idEmpresa"), Request("idEstudio"))


        If delete > 0 And gvListaSeleccionObjetivos.Rows.Count > 0 Then

            Dim sitemap2 As Core.Seguridad.Dao.SiteMapDao = Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            sitemap2.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404010102")
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim Vinculo As String
            Vinculo = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, Vinculo, Request("idEstudio"), Request("idEmpresa"))

        ElseIf gvListaSeleccionObjetivos.Rows.Count = 0 Then

            Dim sitemap2 As Core.Seguridad.Dao.SiteMapDao = Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            sitemap2.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404010101")
            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            Dim Vinculo As String
            Vinculo = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            encabezado.CargarMenu("0404", 8, Vinculo, Request("idEstudio"), Request("idEmpresa"))


        End If
    End Sub


#End Region

#Region "Eventos"


    ''' <summary>
    ''' Selects each checked objective, counts them and shows a warning if none was checked. It then
    ''' rebinds the selected list and the available list. Tipoestudio is reloaded first because
    ''' CargarObjetivos depends on it.
    ''' </summary>
    Protected Sub btnSelUno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelUno.Click

        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = estudioDao.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        Dim RowIndex As Integer = 0

        For i As Integer = 0 To Me.gvListaObjetivos.Rows.Count - 1

            Dim Row As GridViewRow = gvListaObjetivos.Rows(i)

            ' Each row template must contain a CheckBox with ID "chkobjetivo"; otherwise TryCast
            ' yields Nothing and reading Checked throws.
            Dim isChecked As Boolean = TryCast(Row.FindControl("chkobjetivo"), CheckBox).Checked

            If isChecked Then

                ' DataKeys(i) holds the objective id that the grid's data key exposes for row i.
                Dim idObjetivo As String = gvListaObjetivos.DataKeys(i).Value
                CrearObjetivosSeleccionados(idObjetivo, Request("idEmpresa"), Request("idEstudio"))
                RowIndex = RowIndex + 1

            End If

        Next

        If RowIndex = 0 Then

            lblObjetivoSeleccionObligatorio.Text = String.Format(GetGlobalResourceObject("idioma", "Seleccioneunobjetivo"))
            lblObjetivoSeleccionObligatorio.Visible = True
        Else
            lblObjetivoSeleccionObligatorio.Visible = False

        End If

        CargarObjetivosSel(idEmpresa, idEstudio)
        CargarObjetivos(Tipoestudio.TblEstudio(0).idTipoEstudio)

    End Sub

    ''' <summary>
    ''' Selects every row currently in the available grid. After a search this means only the
    ''' filtered rows, since the grid keeps whatever was last bound.
    ''' </summary>
    Protected Sub btnSelTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelTodos.Click

        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = estudioDao.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

        For i As Integer = 0 To Me.gvListaObjetivos.Rows.Count - 1

            Dim Row As GridViewRow = gvListaObjetivos.Rows(i)

            Dim idObjetivo As String = gvListaObjetivos.DataKeys(i).Value


            CrearObjetivosSeleccionados(idObjetivo, Request("idEmpresa"), Request("idEstudio"))

        Next

        CargarObjetivosSel(Request("idEmpresa"), Request("idEstudio"))
        CargarObjetivos(Tipoestudio.TblEstudio(0).idTipoEstudio)

    End Sub

    ''' <summary>
    ''' Mirror of btnSelUno_Click for removal: each checked row in the selected grid (checkbox ID
    ''' "chkobjetivoSel") is deleted through BorrarObjetivoSeleccion, and an empty selection shows
    ''' the same warning.
    ''' </summary>
    Protected Sub btndesSelUno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndesSelUno.Click

        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = estudioDao.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        Dim RowIndex As Integer = 0

        For i As Integer = 0 To Me.gvListaSeleccionObjetivos.Rows.Count - 1

            Dim Row As GridViewRow = gvListaSeleccionObjetivos.Rows(i)

            Dim isChecked As Boolean = TryCast(Row.FindControl("chkobjetivoSel"), CheckBox).Checked

            If isChecked Then

                Dim idObjetivo As String = gvListaSeleccionObjetivos.DataKeys(i).Value
                BorrarObjetivoSeleccion(idObjetivo, Request("idEmpresa"), Request("idEstudio"))
                RowIndex = RowIndex + 1
            End If

        Next

        If RowIndex = 0 Then

            lblObjetivoSeleccionObligatorio.Text = String.Format(GetGlobalResourceObject("idioma", "Seleccioneunobjetivo"))
            lblObjetivoSeleccionObligatorio.Visible = True

        Else
            lblObjetivoSeleccionObligatorio.Visible = False
        End If

        CargarObjetivosSel(Request("idEmpresa"), Request("idEstudio"))
        CargarObjetivos(Tipoestudio.TblEstudio(0).idTipoEstudio)
    End Sub

    ''' <summary>
    ''' Removes every row shown in the selected grid. Each deletion updates the step state from the
    ''' pre-rebind grid, and the final CargarObjetivosSel then rechecks it against the rebound grid.
    ''' </summary>
    Protected Sub btndesSelTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndesSelTodos.Click
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = estudioDao.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        Dim ObjetivosAuditoria As New audDaoObjetivosAuditoria
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

        For i As Integer = 0 To Me.gvListaSeleccionObjetivos.Rows.Count - 1

            Dim Row As GridViewRow = gvListaSeleccionObjetivos.Rows(i)

            Dim idObjetivo As String = gvListaSeleccionObjetivos.DataKeys(i).Value

            BorrarObjetivoSeleccion(idObjetivo, Request("idEmpresa"), Request("idEstudio"))

        Next

        CargarObjetivosSel(Request("idEmpresa"), Request("idEstudio"))
        CargarObjetivos(Tipoestudio.TblEstudio(0).idTipoEstudio)
    End Sub

    Protected Sub btnMantenimientoObjetivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoObjetivos.Click

        ' Sends the same context plus modulo=AR to the objective maintenance page.
        Response.Redirect("~/audConfiguracion/ListarObjetivosDeAuditoria.aspx?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id") + "&idEstudio=" + Request("idEstudio") + "&modulo=" + "AR")

    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Opens the eligible-objectives report with the current empresa, estudio, usuario and step
        ' id.
        Response.Redirect("~/Reportes/audEtapa1/ObjetivosElegibles.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Filters the available grid by the criterion chosen in rblCriterio. The filtered result stays
    ''' bound until another handler calls CargarObjetivos.
    ''' </summary>
    Protected Sub btnBuscarControles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarControles.Click
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = estudioDao.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        Dim daoElegibilidad As New audDaoObjetivosAuditoria
        Dim elegibles As DataTable

        If Tipoestudio.TblEstudio(0).idTipoEstudio = 2 Then
            elegibles = daoElegibilidad.CargarObjetivosAuditoriaProcesos(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), "", "").Tables(0)
        Else
            elegibles = daoElegibilidad.CargarObjetivosAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), "", "").Tables(0)

        End If


        ' For "codigo" the text must parse as an integer and is passed in the code slot. For
        ' example, "15" searches code 15, while "abc" shows lblValCodigoNoValido and leaves the
        ' current grid visible.
        If rblCriterio.SelectedValue = "codigo" Then
            Dim Objetivo As Integer

            If Integer.TryParse(txtCriterio.Text, Objetivo) Then
                Dim datosElegibilidad As DataSet

                If Tipoestudio.TblEstudio(0).idTipoEstudio = 2 Then
                    datosElegibilidad = daoElegibilidad.CargarObjetivosAuditoriaProcesos(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), Objetivo, "")
                Else
                    datosElegibilidad = daoElegibilidad.CargarObjetivosAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), Objetivo, "")
                End If


                ' An empty result hides the grid and shows lblNoExiste instead of showing an empty
                ' table.
                If datosElegibilidad.Tables(0).Rows.Count <= 0 Then
                    gvListaObjetivos.Visible = False
                    lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblCodigoNoValido.Visible = True
                Else
                    ' Binding a DataSet uses its first table, the same one Tables(0) counts above.
                    gvListaObjetivos.DataSource = datosElegibilidad
                    gvListaObjetivos.DataBind()
                    gvListaObjetivos.Visible = True
                    lblCodigoNoValido.Visible = False
                End If

            Else
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaObjetivos.Visible = True
            End If


        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            Dim datosElegibilidad As DataSet


            If Tipoestudio.TblEstudio(0).idTipoEstudio = 2 Then
                datosElegibilidad = daoElegibilidad.CargarObjetivosAuditoriaProcesos(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), "", txtCriterio.Text.Trim())
            Else
                datosElegibilidad = daoElegibilidad.CargarObjetivosAuditoria(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEmpresa"), Request("idEstudio"), "", txtCriterio.Text.Trim())
            End If


            If datosElegibilidad.Tables(0).Rows.Count <= 0 Then
                gvListaObjetivos.Visible = False
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblCodigoNoValido.Visible = True
            Else
                gvListaObjetivos.DataSource = datosElegibilidad
                gvListaObjetivos.DataBind()
                gvListaObjetivos.Visible = True
                lblCodigoNoValido.Visible = False
            End If
        End If

    End Sub

#End Region

End Class
