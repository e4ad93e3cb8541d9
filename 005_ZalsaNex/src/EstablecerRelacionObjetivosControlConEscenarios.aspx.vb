Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.AdministrarEncuesta
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Core
Imports System.Web.UI
Imports Com.Alvozo
Imports Com.alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Drives a page that links a scenario's control objectives to one study-scenario. Two grids show
''' what can be added and what is already linked, and four buttons move rows between them. The ids
''' the handlers need are kept in hidden labels (lblIdEstudioEscenario, lblIdEscenario,
''' lblIdEstudio, lblIdEmpresa), which are filled on the first load and read back on every postback.
''' </summary>
Public Class EstablecerRelacionObjetivosControlConEscenarios
    Inherits BasePage


    ''' <summary>
    ''' idObjetivo is set only by chkSeleccionarObjetivo_CheckedChanged for the row just toggled; as
    ''' a page field it lasts for that single request and is not carried to later postbacks.
    ''' </summary>
    Dim idObjetivo, idEscenarioObjetivoEstudio As Integer
    ''' <summary>
    ''' Runs its setup only on the first request; postbacks rely on the labels and grids set here.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudioEscenario")) Then
                Me.lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
                ' Must run before the two grid fills, because it sets lblIdEscenario, which
                ' LlenarRelacionEscenarioObjetivo reads. It also replaces lblIdEmpresa with the
                ' company of the study, so the IdEmpresa query value assigned just above does not
                ' survive.
                ConsultarDatosEscenarioAndEstudioPoridEstudioEscenario(CInt(Me.lblIdEstudioEscenario.Text))
                LlenarRelacionEscenarioObjetivo(CInt(Me.lblIdEscenario.Text), CInt(Me.lblIdEstudioEscenario.Text))
                LlenarRelacionEstudioEscenarioObjetivo(CInt(Me.lblIdEstudioEscenario.Text))
            End If
            ' This overwrites the study id loaded from the study-scenario record with the query
            ' value. CargarMenu below converts it with CInt, so a missing or non-numeric idEstudio
            ' makes the page load throw.
            Me.lblIdEstudio.Text = Request("idEstudio")
            Dim encabezado As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            ' The same idEmpresa, idEstudio and idUsuario query string is given to both the menu
            ' and the breadcrumb, so links built from them point back to the same company, study
            ' and user.
            Dim strQueryString As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Me.Request("idUsuario")
            encabezado.CargarMenu("0404", 6, strQueryString, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            encabezado.RutaPagina("04040405", strQueryString)
            ' Runs last so that it can disable buttons that were set up above. It never enables
            ' anything.
            Permisos()
        End If
    End Sub

    ''' <summary>
    ''' Disables the four assign and unassign buttons under either of two independent conditions:
    ''' the study's stage state, or the user's profile. One condition is enough, and no path turns
    ''' the buttons back on.
    ''' </summary>
    Private Sub Permisos()
        Dim daoCierreEtapas As New audEjecutarAuditoria.audDaoCierreEtapas()
        Dim daoUsuario As ConfiguracionEmpresa.DaoUsuario
        Dim registroEtapa As DataSet
        ' Takes the study id straight from the query string rather than from lblIdEstudio. It
        ' expects at least one row back, because Rows(0) is read without a check.
        registroEtapa = daoCierreEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        ' With "T" in the EstadoE5 column, the buttons stay disabled for every profile.
        If registroEtapa.Tables(0).Rows(0)("EstadoE5") = "T" Then
            'bloquear Botones
            btnAsignarObjetivo.Enabled = False
            btnAsignarTodosObjetivos.Enabled = False
            btnDesasignarObjetivo.Enabled = False
            btnDesasignarTodosObjetivos.Enabled = False
        End If

        'Obtener el perfil del usuario
        daoUsuario = New ConfiguracionEmpresa.DaoUsuario
        Dim tblPerfil As DataSet
        Dim perfil As Object
        ' Requires a Sesion object stored in Session under WebCambios.DATOS_SESION. It uses that
        ' user id, the company id in lblIdEmpresa and 0 as the third argument, and expects at
        ' least one profile row.
        tblPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        ' perfil is typed Object, so the comparisons below use late-bound equality against the
        ' enum members and the literal numbers.
        perfil = (tblPerfil.Tables(0).Rows(0)("idPerfil"))
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = 17 OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 Then
            'bloquear Botones
            btnAsignarObjetivo.Enabled = False
            btnAsignarTodosObjetivos.Enabled = False
            btnDesasignarObjetivo.Enabled = False
            btnDesasignarTodosObjetivos.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the study-scenario by its id and copies its study id, scenario id and description into
    ''' the labels. The first row of TblEstudioEscenario is assumed to exist.
    ''' </summary>
    Public Sub ConsultarDatosEscenarioAndEstudioPoridEstudioEscenario(ByVal idEstudioEscenario As Integer)
        'Obtiene el estudioEscenario
        Dim estudioEscenario As DsEstudioEscenario
        Dim est As ISistemaGestionRiesgosEtapaTres
        est = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        estudioEscenario = est.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        lblIdEstudio.Text = CStr(estudioEscenario.TblEstudioEscenario(0).idEstudio)
        lblIdEscenario.Text = CStr(estudioEscenario.TblEstudioEscenario(0).idEscenario)

        ' Fills the company id, company name and study name from the study record. Because it runs
        ' here, lblIdEmpresa always reflects the study's own company after the first load.
        ObtenerIdEmpresa(CInt(lblIdEstudio.Text))

        'Consulta el escenario
        lblEscenario.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEscenario"))) + ": " + estudioEscenario.TblEstudioEscenario(0).descripcionEscenario
    End Sub

    ''' <summary>
    ''' Fills the left grid, whose rows are the candidates that the two assign buttons read on
    ''' postback.
    ''' </summary>
    Private Sub LlenarRelacionEscenarioObjetivo(ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer)
        'Obtiene la relación escenario objetivos que no existe en ese estudioEscenario
        Dim relEscenarioObjetivos As DsEscenarioObjetivo
        Dim est As ISistemaGestionRiesgosEtapaTres
        est = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        relEscenarioObjetivos = est.ConsultarRelacionEscenarioObjetivoYNoEstudio(idEscenario, idEstudioEscenario)
        ' If the result is empty, the grid is hidden without being rebound, and the localized
        ' no-relation message is shown in its place.
        If relEscenarioObjetivos.Tables(0).Rows.Count > 0 Then
            Me.gvListaEscenarioObjetivos.DataSource = relEscenarioObjetivos
            Me.gvListaEscenarioObjetivos.DataBind()
            Me.gvListaEscenarioObjetivos.Visible = True
            lblNoRelacion.Visible = False
        Else
            Me.gvListaEscenarioObjetivos.Visible = False
            Me.lblNoRelacion.Visible = True
            Me.lblNoRelacion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExisteRelacion")))
        End If
    End Sub

    ''' <summary>
    ''' Fills the right grid with the objectives already linked to this study-scenario. Unlike the
    ''' left grid, it is bound and shown even when there are no records.
    ''' </summary>
    Private Sub LlenarRelacionEstudioEscenarioObjetivo(ByVal idEstudioEscenario As Integer)
        Dim registros As DsEscenarioObjetivoEstudio
        Dim est As ISistemaGestionRiesgosEtapaTres
        est = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        registros = est.ConsultarObjetivosPorIdEstudioEscenario(idEstudioEscenario)
        Me.gvListaEstudioEscenarioObjetivo.DataSource = registros
        Me.gvListaEstudioEscenarioObjetivo.DataBind()
        Me.gvListaEstudioEscenarioObjetivo.Visible = True
    End Sub

    ''' <summary>
    ''' Handles a checkbox inside a left-grid row. NamingContainer gives the GridViewRow, so
    ''' FindControl finds the objective id label in that same row. The matching objective is then
    ''' loaded, and the first row's detalleObjetivo is shown in txtDetalleObjetivo.
    ''' </summary>
    Protected Sub chkSeleccionarObjetivo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objCheckBox As CheckBox
        objCheckBox = CType(sender, CheckBox)
        Dim servicio As IConfiguracionElementoSGR
        Dim row As GridViewRow = CType(objCheckBox.NamingContainer, GridViewRow)
        Dim lblIdObjetivo As Label = CType(row.FindControl("lblIdObjetivo"), Label)
        Dim objetivoControlRecuperado As DsObjetivoControl
        servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        lblIdObjetivo.Visible = False
        idObjetivo = CType(lblIdObjetivo.Text, Integer)
        objetivoControlRecuperado = servicio.BuscarObjetivoControlPorIdentificador(idObjetivo)
        txtDetalleObjetivo.Text = objetivoControlRecuperado.TblObjetivoControl(0).detalleObjetivo
        ' Puts focus back on the checkbox that triggered the postback, so the user keeps their
        ' place in the grid.
        objCheckBox.Focus()
    End Sub

    ''' <summary>
    ''' Assigns every row of the left grid, whether checked or not, then rebinds both grids so the
    ''' assigned rows move from left to right.
    ''' </summary>
    Protected Sub btnAsignarTodosObjetivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignarTodosObjetivos.Click
        'Obtiene los objetivos del escenario
        Dim ds = New DsEscenarioObjetivoEstudio
        Dim con As Integer = 0

        ' con is always the index of the row just added. For a grid of 3 rows the table gets rows
        ' 0, 1 and 2, and con ends at 3.
        For Each Rowgv As GridViewRow In gvListaEscenarioObjetivos.Rows
            Dim lblIdEscenarioObjetivo As Label = CType(Rowgv.FindControl("lblIdEscenarioObjetivo"), Label)
            ds.TblEscenarioObjetivoEstudio.AddTblEscenarioObjetivoEstudioRow(ds.TblEscenarioObjetivoEstudio.NewTblEscenarioObjetivoEstudioRow())
            ' 0 marks the row as a new link with no id yet. The study-scenario id and the
            ' scenario-objective id come from the labels.
            ds.TblEscenarioObjetivoEstudio(con).idEscenarioObjetivoEstudio = 0
            ds.TblEscenarioObjetivoEstudio(con).idEstudioEscenario = CInt(Me.lblIdEstudioEscenario.Text)
            ds.TblEscenarioObjetivoEstudio(con).idEscenarioObjetivo = CInt(lblIdEscenarioObjetivo.Text)
            con = con + 1
        Next

        Dim escenarioObjetvio As ISistemaGestionRiesgosEtapaTres
        escenarioObjetvio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)

        Try
            escenarioObjetvio.GuardarRelacionEscenarioObjetivoEnEstudio(ds)
            Dim sitio As New Core.Seguridad.Dao.SiteMapDao
            ' The same state update follows every successful save or delete on this page.
            ' "04040405" is the code this page passes to RutaPagina.
            sitio.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "040404", "04040405")
            Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblRelacionExito")))
            Me.lblExito.Visible = True
            Me.lblNoSeleccion.Visible = False
        Catch exceptionLogicaNegocio As ExceptionLogicaNegocio
            Me.lblExito.Visible = False
            Me.lblNoSeleccion.Text = exceptionLogicaNegocio.Message
            Me.lblNoSeleccion.Visible = True
        End Try

        ' Rebinding after both success and failure keeps the two grids in step with what was
        ' actually stored.
        LlenarRelacionEscenarioObjetivo(CInt(Me.lblIdEscenario.Text), CInt(Me.lblIdEstudioEscenario.Text))
        LlenarRelacionEstudioEscenarioObjetivo(CInt(Me.lblIdEstudioEscenario.Text))
    End Sub

    ''' <summary>
    ''' Assigns only the checked rows of the left grid.
    ''' </summary>
    Protected Sub btnAsignarObjetivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignarObjetivo.Click
        'Obtiene los objetivos seleccionados
        Dim ds = New DsEscenarioObjetivoEstudio
        Dim objCheckBox As CheckBox
        Dim con As Integer = 0

        ' Example: rows A checked, B unchecked, C checked. B shows the no-selection message, A and
        ' C become rows 0 and 1, con ends at 2, and the message is hidden again below. The message
        ' stays visible only when no row was checked.
        For Each Rowgv As GridViewRow In gvListaEscenarioObjetivos.Rows
            objCheckBox = CType(Rowgv.FindControl("chkSeleccionarObjetivo"), CheckBox)
            'Si la fila está seleccionada
            If objCheckBox.Checked Then
                Dim lblIdEscenarioObjetivo As Label = CType(Rowgv.FindControl("lblIdEscenarioObjetivo"), Label)
                ds.TblEscenarioObjetivoEstudio.AddTblEscenarioObjetivoEstudioRow(ds.TblEscenarioObjetivoEstudio.NewTblEscenarioObjetivoEstudioRow())
                ds.TblEscenarioObjetivoEstudio(con).idEscenarioObjetivoEstudio = 0
                ds.TblEscenarioObjetivoEstudio(con).idEstudioEscenario = CInt(Me.lblIdEstudioEscenario.Text)
                ds.TblEscenarioObjetivoEstudio(con).idEscenarioObjetivo = CInt(lblIdEscenarioObjetivo.Text)
                con = con + 1
            Else ' Si no hay objetivos seleccionados da un mensaje
                Me.lblNoSeleccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoSeleccion")))
                Me.lblNoSeleccion.Visible = True
            End If
        Next

        If con <> 0 Then
            Me.lblNoSeleccion.Visible = False
        End If

        Dim escenarioObjetvio As ISistemaGestionRiesgosEtapaTres
        escenarioObjetvio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)


        Try
            ' The save is called even when nothing was checked, with an empty dataset.
            escenarioObjetvio.GuardarRelacionEscenarioObjetivoEnEstudio(ds)
            Dim sitio As New Core.Seguridad.Dao.SiteMapDao
            sitio.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "040404", "04040405")
            Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblRelacionExito")))
            ' The no-selection message is still visible only when nothing was checked. In that
            ' case the success text is set but not shown.
            If Me.lblNoSeleccion.Visible = True Then
                Me.lblExito.Visible = False
            Else
                Me.lblNoSeleccion.Visible = False
                Me.lblExito.Visible = True
            End If
        Catch exceptionLogicaNegocio As ExceptionLogicaNegocio
            Me.lblExito.Visible = False
            Me.lblNoSeleccion.Text = exceptionLogicaNegocio.Message
            Me.lblNoSeleccion.Visible = True
        End Try
        LlenarRelacionEscenarioObjetivo(CInt(Me.lblIdEscenario.Text), CInt(Me.lblIdEstudioEscenario.Text))
        LlenarRelacionEstudioEscenarioObjetivo(CInt(Me.lblIdEstudioEscenario.Text))
    End Sub

    ''' <summary>
    ''' Removes the checked rows of the right grid. The checkbox and id label are looked up by the
    ''' names used in that grid's template.
    ''' </summary>
    Protected Sub btnDesasignarObjetivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesasignarObjetivo.Click
        'Obtiene los objetivos seleccionados
        Dim ds = New DsEscenarioObjetivoEstudio
        Dim objCheckBox As CheckBox
        Dim con As Integer = 0
        For Each Rowgv As GridViewRow In gvListaEstudioEscenarioObjetivo.Rows
            objCheckBox = CType(Rowgv.FindControl("chkDesmarcarObjetivo"), CheckBox)
            'Si la fila está seleccionada
            If objCheckBox.Checked Then
                Dim lblIdEscenarioObjetivoEstudio As Label = CType(Rowgv.FindControl("lblIdEscenarioObjetivoEstudio"), Label)
                ds.TblEscenarioObjetivoEstudio.AddTblEscenarioObjetivoEstudioRow(ds.TblEscenarioObjetivoEstudio.NewTblEscenarioObjetivoEstudioRow())
                ' Only idEscenarioObjetivoEstudio is filled. That is the id each right-grid row
                ' carries, and the other columns are left at their defaults.
                ds.TblEscenarioObjetivoEstudio(con).idEscenarioObjetivoEstudio = CInt(lblIdEscenarioObjetivoEstudio.Text)
                con = con + 1
            Else ' Sino está deseleccionado da un mensaje
                Me.lblNoSeleccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoSeleccion")))
                ' As in btnAsignarObjetivo_Click, any checked row makes con nonzero and hides this
                ' message again.
                Me.lblNoSeleccion.Visible = True
            End If
        Next

        If con <> 0 Then
            Me.lblNoSeleccion.Visible = False
        End If

        Dim escenarioObjetvio As ISistemaGestionRiesgosEtapaTres
        escenarioObjetvio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)

        Try
            ' With nothing checked, an empty dataset is still passed to EliminarObjetivosEstudio,
            ' and the success label stays hidden because of the check below.
            escenarioObjetvio.EliminarObjetivosEstudio(ds)
            Dim sitio As New Core.Seguridad.Dao.SiteMapDao
            sitio.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "040404", "04040405")
            Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEliminarRelacionExito")))
            If Me.lblNoSeleccion.Visible = True Then
                Me.lblExito.Visible = False
            Else
                Me.lblNoSeleccion.Visible = False
                Me.lblExito.Visible = True
            End If
        Catch exceptionLogicaNegocio As ExceptionLogicaNegocio
            Me.lblExito.Visible = False
            Me.lblNoSeleccion.Text = exceptionLogicaNegocio.Message
            Me.lblNoSeleccion.Visible = True
        End Try
        LlenarRelacionEscenarioObjetivo(CInt(Me.lblIdEscenario.Text), CInt(Me.lblIdEstudioEscenario.Text))
        LlenarRelacionEstudioEscenarioObjetivo(CInt(Me.lblIdEstudioEscenario.Text))
    End Sub

    ''' <summary>
    ''' Removes every row of the right grid, regardless of its checkbox, by sending each row's
    ''' idEscenarioObjetivoEstudio.
    ''' </summary>
    Protected Sub btnDesasignarTodosObjetivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesasignarTodosObjetivos.Click
        Dim ds = New DsEscenarioObjetivoEstudio
        Dim objCheckBox As CheckBox
        Dim con As Integer = 0

        ' For an empty right grid, the loop adds no rows and an empty dataset is sent.
        For Each Rowgv As GridViewRow In gvListaEstudioEscenarioObjetivo.Rows
            objCheckBox = CType(Rowgv.FindControl("chkDesmarcarObjetivo"), CheckBox)
            Dim lblIdEscenarioObjetivoEstudio As Label = CType(Rowgv.FindControl("lblIdEscenarioObjetivoEstudio"), Label)
            ds.TblEscenarioObjetivoEstudio.AddTblEscenarioObjetivoEstudioRow(ds.TblEscenarioObjetivoEstudio.NewTblEscenarioObjetivoEstudioRow())
            ds.TblEscenarioObjetivoEstudio(con).idEscenarioObjetivoEstudio = CInt(lblIdEscenarioObjetivoEstudio.Text)
            con = con + 1
        Next

        Dim escenarioObjetvio As ISistemaGestionRiesgosEtapaTres
        escenarioObjetvio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)

        Try
            escenarioObjetvio.EliminarObjetivosEstudio(ds)
            Dim sitio As New Core.Seguridad.Dao.SiteMapDao
            sitio.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "040404", "04040405")
            Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEliminarRelacionExito")))
            ' Unlike the single-row handlers, success is shown unconditionally here, because no
            ' selection is involved.
            Me.lblExito.Visible = True
            Me.lblNoSeleccion.Visible = False
        Catch exceptionLogicaNegocio As ExceptionLogicaNegocio
            Me.lblExito.Visible = False
            Me.lblNoSeleccion.Text = exceptionLogicaNegocio.Message
            Me.lblNoSeleccion.Visible = True
        End Try

        ' The removed objectives show up again in the left grid only if the service returns them
        ' as not yet linked to this study-scenario.
        LlenarRelacionEscenarioObjetivo(CInt(Me.lblIdEscenario.Text), CInt(Me.lblIdEstudioEscenario.Text))
        LlenarRelacionEstudioEscenarioObjetivo(CInt(Me.lblIdEstudioEscenario.Text))
    End Sub

    ''' <summary>
    ''' Leaves for the objective maintenance page, passing on the current study-scenario, company,
    ''' study and user ids so that page can come back with the same context.
    ''' </summary>
    Protected Sub btnMantenimientoObjetivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoObjetivos.Click
        ' Response.Redirect with one argument ends the current response, so no code after it in
        ' this request runs.
        Response.Redirect("../Configuracion/ListarObjetivoControl.aspx?IdEstudioEscenario=" & Me.lblIdEstudioEscenario.Text & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub

    Protected Sub btnMantenimientoRelaciones_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoRelaciones.Click
        ' Same pattern for the scenario-objective relation page, with its own module parameter.
        Response.Redirect("../Configuracion/EstablecerRelEscenarioObjetivo.aspx?IdEstudioEscenario=" & Me.lblIdEstudioEscenario.Text & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=e-4")
    End Sub

#Region "Metodos Privados"

    ''' <summary>
    ''' Reads the first row of the study and copies its company id, company name and study name into
    ''' the labels. Called from ConsultarDatosEscenarioAndEstudioPoridEstudioEscenario, so it runs
    ''' only on the first load when IdEstudioEscenario is present.
    ''' </summary>
    Private Sub ObtenerIdEmpresa(ByVal idEstudio As Integer)
        Dim datosEmpresa As DsEstudio
        Dim gestionRiesgoServicio As ISistemaGestionRiesgosEtapaUno
        gestionRiesgoServicio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        datosEmpresa = gestionRiesgoServicio.CargarEstudio(idEstudio)
        Me.lblIdEmpresa.Text = CStr(datosEmpresa.TblEstudio(0).idEmpresa)
        Me.lblNombreEmpresa.Text = datosEmpresa.TblEstudio(0).nombreEmpresa
        Me.lblNombreEstudio.Text = datosEmpresa.TblEstudio(0).nombreEstudio
    End Sub

#End Region

End Class
