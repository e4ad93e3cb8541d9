Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Audap
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.UI.WebControls
''' <summary>
''' Lists the scenarios of a study in a drop-down and shows the control objectives of the selected
''' scenario in a grid, with links to relate each objective to threats and to reports. On first load
''' the study is resolved either from IdEstudio or from IdEstudioEscenario. ObtenerIdEmpresa fills
''' the header and sets actualizarEstado, and LlenarDatosEscenarios then passes that flag to the
''' scenario query. MostrarObjetivos binds the grid, whose RowDataBound handler writes the yes/no
''' texts that ConsultarAmenazasSinRelacionar later reads to decide the menu state. The To-Do button
''' colour reflects pending auditor notes.
''' </summary>
Public Class ListarEscenariosObjetivosEstudio
    Inherits BasePage
    ''' <summary>
    ''' Set to True by ObtenerIdEmpresa only when the study is not finished, and forced to False for
    ''' profile 6. It is a plain field, so on every postback it starts as False.
    ''' </summary>
    Private actualizarEstado As Boolean


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then

            ' This value may be overwritten by ObtenerIdEmpresa when either of the two study
            ' parameters below is present.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            'Si se esta accediendo desde los subartefactos se captura el id del estudio
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                ' ObtenerIdEmpresa must run before LlenarDatosEscenarios, because it sets
                ' actualizarEstado, which the scenario query receives.
                ObtenerIdEmpresa(lblIdEstudio.Text)
                LlenarDatosEscenarios(lblIdEstudio.Text)
            End If

            'Si se esta accediendo desde el detalle del escenario a estudiar se captura el idEstudioEscenario y se cargar los datos de estudio y empresa
            If Not IsNothing(Request("IdEstudioEscenario")) Then
                Me.lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
                ' ObtenerIdEstudio also calls ObtenerIdEmpresa, so the header and actualizarEstado
                ' are filled on this path too.
                Me.lblIdEstudio.Text = ObtenerIdEstudio(Me.lblIdEstudioEscenario.Text)
                LlenarDatosEscenarios(Me.lblIdEstudio.Text)
                ' LlenarDatosEscenarios has already shown the objectives of the first item, so the
                ' requested scenario is selected and its objectives are loaded again.
                drpEscenarios.SelectedValue = lblIdEstudioEscenario.Text
                MostrarObjetivos()


            End If


            Dim masterP As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            ' CInt requires that one of the paths above filled both labels with integers; if
            ' neither study parameter was sent, an empty label makes CInt throw.
            masterP.CargarMenu("0404", 6, parametros, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            masterP.RutaPagina("04040406", parametros)


            ValidarsiExistenToDos()

        End If

        ' Runs on every request, postbacks included, so the read-only exclusions are registered
        ' each time.
        habilitarControles()

    End Sub

    ''' <summary>
    ''' Colours the To-Do button red when at least one note has state P, and green otherwise,
    ''' including when there are no notes.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()


        Dim bandera As Boolean = False

        Dim objaudDaoNotasauditor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim dtsNotasToDos As DataSet
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dstUsuarios As DataSet

        'Verificar si el perfil del usuario es Comite
        dstUsuarios = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' Only the first profile row is read, so the query must return at least one row. Profile
        ' Consultor or 17 gets the notes filtered by the session user, while any other profile
        ' gets the supervisor query without a user.
        If dstUsuarios.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dstUsuarios.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dtsNotasToDos = objaudDaoNotasauditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dtsNotasToDos = objaudDaoNotasauditor.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        For Each dr As DataRow In dtsNotasToDos.Tables(0).Rows

            ' Trim tolerates padded values, for example "P " still counts as pending, and the loop
            ' stops at the first match.
            If Trim(dr.Item("estado")) = "P" Then
                bandera = True
                Exit For

            End If

        Next

        If bandera = True Then

            Me.btnAgregarToDos.BackColor = Drawing.Color.Red

        Else
            Me.btnAgregarToDos.BackColor = Drawing.Color.Green

        End If

    End Sub

    ''' <summary>
    ''' For profile 6, adds the scenario and report drop-downs and the report button to the
    ''' inherited exclusion collection, then returns that collection.
    ''' </summary>
    Public Function habilitarControles()

        Dim SesionAudi As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)


        If SesionAudi.IdPerfil = 6 Then
            ControlesExcluidosReadOnly.Add(Me.drpReportes)
            ControlesExcluidosReadOnly.Add(Me.drpEscenarios)
            ControlesExcluidosReadOnly.Add(Me.btnReporte)
        End If


        Return ControlesExcluidosReadOnly
    End Function

    ''' <summary>
    ''' Carga los esceneraios en el estudio en el Drodown
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub LlenarDatosEscenarios(ByVal idEstudio As Integer)

        ' Fetches the stage-three service through the service locator. The same lookup is repeated
        ' in each method that needs it.
        Dim objEtapa3 As ISistemaGestionRiesgosEtapaTres = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        Dim listadoEstudiosEsceneario As DsEstudioEscenario


        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)

        ' Profile 6 always queries with False; any other profile keeps whatever ObtenerIdEmpresa
        ' left in the field.
        If datosSesion.IdPerfil = 6 Then
            actualizarEstado = False
        Else
            If actualizarEstado = True Then
                actualizarEstado = True
            Else
                actualizarEstado = False
            End If

        End If
        listadoEstudiosEsceneario = objEtapa3.ConsultarEscenariosPorIdEstudioEnRelacionObjetivosAmenazas(idEstudio, actualizarEstado)

        With Me.drpEscenarios
            .DataSource = listadoEstudiosEsceneario
            ' The visible text is the combined state-and-description column and the value is
            ' idEstudioEscenario. AmenazasPorRelacionar later rewrites part of this text.
            .DataTextField = listadoEstudiosEsceneario.TblEstudioEscenario.estado_descripcionEscenarioColumn.ColumnName
            .DataValueField = listadoEstudiosEsceneario.TblEstudioEscenario.idEstudioEscenarioColumn.ColumnName
            .DataBind()
        End With

        ' The grid is loaded for whichever item DataBind left selected, normally the first one.
        MostrarObjetivos()
    End Sub

    ''' <summary>
    ''' Carga los objetivos en el GridView
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MostrarObjetivos()


        Dim objEtapa3 As ISistemaGestionRiesgosEtapaTres = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        ' With an empty drop-down, SelectedValue is an empty string and is passed as is to the
        ' service.
        Dim objetvosEstudio As DsEscenarioObjetivoEstudio = objEtapa3.ConsultarObjetivosPorIdEstudioEscenario(drpEscenarios.SelectedValue)
        Dim listadosEscenarios As DsEstudioEscenario

        With Me.gvListaObjetivos
            .DataSource = objetvosEstudio
            ' DataBind raises RowDataBound for each row, so the lblRelacionado texts exist before
            ' ConsultarAmenazasSinRelacionar reads them below.
            .DataBind()
            .Visible = True
        End With

        ' The warning is hidden first and is shown again only by AmenazasPorRelacionar when the
        ' selected scenario has threats without a relation.
        Me.AmenazasNoRelacionadas.Visible = False
        ' Consultamos los objetivos de control que no tienen relacionadas amenazas y enviamos mensaje de advertencia

        listadosEscenarios = objEtapa3.ConsultarEscenariosPorIdEstudioEnRelacionObjetivosAmenazas(lblIdEstudio.Text, actualizarEstado)

        ConsultarAmenazasSinRelacionar(listadosEscenarios)

    End Sub

    ''' <summary>
    ''' Validación relacionado o no relacionado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaObjetivos_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaObjetivos.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' The hidden lblSi holds a Boolean as text. Only an exact "True" counts as related,
            ' and any other text, including an empty one, shows the No resource.
            Dim Si As String = CType(e.Row.FindControl("lblSi"), Label).Text
            Dim lblRelacionado As Label = CType(e.Row.FindControl("lblRelacionado"), Label)

            If (Si = Boolean.TrueString) Then


                ' String.Format with an empty argument array returns the localized resource text
                ' unchanged. ConsultarAmenazasSinRelacionar compares against this same expression.
                lblRelacionado.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")), New Object() {})
            Else
                lblRelacionado.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")), New Object() {})
            End If

        End If
    End Sub

    ''' <summary>
    ''' Carga la paga con los objetivos a relacionar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaObjetivos_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaObjetivos.RowCommand

        Try
            If e.CommandName = "RELACIONAR" Then

                ' CommandArgument carries the id of the escenario-objetivo-estudio row. The
                ' company, study and user are forwarded so that the target page keeps the same
                ' context.
                Response.Redirect("EstablecerRelacionObjetivosControlConAmenazas.aspx?IdEscenarioObjetivoEstudio=" & e.CommandArgument & "&idEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
            End If

        Catch ex As ExceptionLogicaNegocio
        End Try

    End Sub

    ''' <summary>
    ''' Retorna el idEstudio de un estudio-Escenario
    ''' </summary>
    ''' <param name="idEstudioEscenario"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ObtenerIdEstudio(ByVal idEstudioEscenario As Integer) As Integer

        Dim objEtapa3 As ISistemaGestionRiesgosEtapaTres = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        ' Only the first row is used, so an unknown id leaves the table empty and indexing row 0
        ' throws.
        Dim listadoEstudioEscenario As DsEstudioEscenario = objEtapa3.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        ' Called for its side effects: it fills the header labels and sets actualizarEstado.
        ObtenerIdEmpresa(listadoEstudioEscenario.TblEstudioEscenario(0).idEstudio)

        Return (listadoEstudioEscenario.TblEstudioEscenario(0).idEstudio)

    End Function

    ''' <summary>
    ''' Retorna la cantidad de amenazas que no han sido relacionadas en el estudio y genera mensajes
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AmenazasPorRelacionar() As Integer

        Dim dc As New DaoEscenarioObjetivoEstudio
        ' Each returned row is a threat of the study without a control objective, together with
        ' its scenario id.
        Dim ds As DataSet = dc.AmenazaSinControlObjetivo(lblIdEstudio.Text, "")
        ' The count covers all scenarios of the study, not only the selected one.
        Dim cantidad As Integer = ds.Tables(0).Rows.Count
        Dim descripcion As String = ""

        For Each dr As DataRow In ds.Tables(0).Rows


            ' Marks every scenario that owns such a threat: the lblTerminadoM text is replaced by
            ' lblEnEstudio, and the search stops at the first matching item.
            For I As Integer = 0 To drpEscenarios.Items.Count - 1
                If dr("idEstudioEscenario") = drpEscenarios.Items(I).Value Then
                    drpEscenarios.Items(I).Text = Replace(drpEscenarios.Items(I).Text, CStr(GetGlobalResourceObject("Idioma", "lblTerminadoM")), CStr(GetGlobalResourceObject("Idioma", "lblEnEstudio")))


                    Exit For

                End If
            Next

            If dr("idEstudioEscenario") = drpEscenarios.SelectedValue Then
                ' Only threats of the selected scenario are listed. For example, ids 12 and 15
                ' give "12, 15, ".
                descripcion &= dr("idAmenaza") & ", "
            End If

        Next

        lblAmenazasSinRelacionar.Visible = False

        If descripcion <> "" Then
            ' The selected item was already updated by the loop, so this Replace repeats the same
            ' substitution.
            drpEscenarios.Items(drpEscenarios.SelectedIndex).Text = Replace(drpEscenarios.Items(drpEscenarios.SelectedIndex).Text, CStr(GetGlobalResourceObject("Idioma", "lblTerminadoM")), CStr(GetGlobalResourceObject("Idioma", "lblEnEstudio")))
            lblAmenazasSinRelacionar.Visible = True
            ' Left with Len minus 2 drops the trailing separator, so "12, 15, " becomes "12, 15".
            AmenazasNoRelacionadas.Text = GetGlobalResourceObject("Idioma", "AmenazasNoRelacionadas") & Left(descripcion, Len(descripcion) - 2)
            AmenazasNoRelacionadas.Visible = True
        End If

        Return cantidad

    End Function

    ''' <summary>
    ''' Verifica objetivos sin relacionar y amenazas no relacionadas y cambia estado del menu.
    ''' </summary>
    ''' <param name="listadosEscenarios"></param>
    ''' <remarks></remarks>
    Private Sub ConsultarAmenazasSinRelacionar(ByVal listadosEscenarios As DsEstudioEscenario)

        Dim daoMenus As New SiteMapDao()
        'Verifica que todas las amenazas esten relacionadas
        Dim actualizarEstado As Boolean = True

        ' An empty grid counts as incomplete: the menu is updated with node 04040406 as both
        ' arguments, and the threat checks below are skipped.
        If gvListaObjetivos.Rows.Count > 0 Then

            For Each rowObjetivo As GridViewRow In gvListaObjetivos.Rows

                Dim lblRelacionado As Label = CType(rowObjetivo.FindControl("lblRelacionado"), Label)

                ' Any row whose text differs from the localized Yes stops the check, and the menu
                ' state is then left untouched.
                If lblRelacionado.Text <> String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")), New Object() {}) Then
                    actualizarEstado = False
                    Exit For
                End If

            Next

        Else
            actualizarEstado = False
            daoMenus.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "04040406", "04040406")

        End If


        If actualizarEstado Then

            ' Also updates the drop-down texts and the warning labels as a side effect.
            Dim cantidadAmenazasNoRelacionadas As Integer = AmenazasPorRelacionar()

            Dim objetivoSinAmenazas As DataSet
            Dim dao As New DaoEscenarioObjetivoEstudio
            objetivoSinAmenazas = dao.ControlSinAmenazaObjetivo(CInt(lblIdEstudio.Text))
            'Valida si hay objetivos sin relacionar
            If cantidadAmenazasNoRelacionadas > 0 Or objetivoSinAmenazas.Tables(0).Rows.Count > 0 Then
                'Actualiza el estado en Proceso del menu
                daoMenus.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "04040406", "04040406")

            Else
                ' Steps run only when every objective has threats and every threat has an
                ' objective.
                Dim Ultimomenuterminado As String = daoMenus.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
                ' The comparison is between strings. The codes have the same length, so a later
                ' code such as "0404040902" is kept, while an earlier code falls back to
                ' "0404040801".
                Dim menu As String = IIf(Ultimomenuterminado > "0404040801", Ultimomenuterminado, "0404040801")
                daoMenus.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "04040406", menu)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Carga el Id de la empresa pasándole como parametro el id del estudio
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub ObtenerIdEmpresa(ByVal idEstudio As Integer)

        Dim serEtapa1 As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        ' Header fields are taken from the first row of the loaded study.
        Dim dsEstudio As DsEstudio = serEtapa1.CargarEstudio(idEstudio)
        ' Estableciendo las cablecera de la pagina
        lblIdEmpresa.Text = dsEstudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        'Capturamos el caso de que el estudio este terminado para que no permita ingresar al llenado de objetivos
        If dsEstudio.TblEstudio(0).terminado Then
        Else
            ' Leaving the field unchanged for a finished study keeps whatever value it already
            ' had, which is False on a fresh request.
            actualizarEstado = True
        End If


    End Sub

    ''' <summary>
    ''' Muestra el reporte de Objetivos de control de un escenario del aprendizaje
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnReporte_Click(sender As Object, e As System.EventArgs) Handles btnReporte.Click

        Dim valorCombo As String = Me.drpReportes.SelectedValue

        ' Value 1 opens the per-scenario objectives report, value 2 opens the statistics report,
        ' and any other value does nothing.
        If valorCombo = CStr(1) Then

            Response.Redirect("../Reportes/Etapa3/ReporteObjetivosControlEscenario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))

        ElseIf valorCombo = CStr(2) Then

            Response.Redirect("../Reportes/Etapa3/ReporteEstadisticaObjetivosControlEscenario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))

        End If
    End Sub

    ''' <summary>
    ''' Carga los objetivos de control dependiendo del escenario seleecioando
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub drpEscenarios_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles drpEscenarios.SelectedIndexChanged
        ' On this postback actualizarEstado is False, because Page_Load only resolves the study on
        ' the first request.
        MostrarObjetivos()

    End Sub
    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Forwards the incoming id parameter unchanged, the same one used by ValidarsiExistenToDos
        ' to query the notes.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

End Class
