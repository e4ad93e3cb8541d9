Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.Comunes.ContextoAplicacion
Imports Com.Alvozo.Reportes.Logs
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports System.Web.HttpApplicationState
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatos.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Lists a study's scenarios and, for the chosen scenario, the threats selected for it, showing
''' whether each threat's existing-protection evaluation is finished. On first load Page_Load copies
''' the query-string ids into labels, binds the scenario grid and shows threats for a scenario. On
''' every request it then colours the to-do button, updates stage states in the site map from a
''' count of unfinished scenarios, and runs a cleanup DAO call. Private fields reset on each
''' request, so the labels lblIdEstudioEscenario and lblContador carry state between postbacks. Row
''' commands either switch the scenario shown or redirect to the evaluation page with the ids.
''' </summary>
Public Class ListarAmenazasPorEscenario
    Inherits BasePage

    ''' <summary>
    ''' Shared, so one value is held for the whole application and is overwritten by whichever
    ''' request assigns it last.
    ''' </summary>
    Public Shared idEmpresa As Integer  ''''''''' Variable comunes para toda la pagina '''''''''''''''''''''''
    Public Shared idEstudio As Integer  ''''''''' cuando se compartan variables comunes entre los pages
    Private idEstudioAmenaza As Integer
    Private idEstudioEscenario As Integer
    Private actualizarEstado As Boolean
    ''' <summary>
    ''' Number of unfinished scenarios counted while the scenario grid binds; ValidarEstados reads
    ''' it later in the same request.
    ''' </summary>
    Private contador As Integer = 0
    Private Parametros As String
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of every request and is shown again only when a
        ' row command catches ExceptionLogicaNegocio.
        ucErroresLN.Visible = False
        If (Not Page.IsPostBack) Then
            Dim m As EncabezadoAudap = Me.Master
            ' Query string reused by the master page menu and breadcrumb so their links keep the
            ' company, user and study.
            Me.Parametros = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            m.CargarMenu("0404", 8, Parametros, Request("idEstudio"), Request("IdEmpresa"))
            m.RutaPagina("0404050201", Parametros)
            ''''''''''''''''' Obtener  Parametros ''''''''''''''''''''
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = (Request("IdEmpresa"))
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = (Request("IdEstudio"))
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                CargarEscenarios(lblIdEstudio.Text)
                If gvListaEscenarios.Rows.Count > 0 Then
                    ' Threats for the first scenario row are shown by default, using the hidden id
                    ' label in that row.
                    VerAmenazas(CType(gvListaEscenarios.Rows(0).FindControl("lblIdEstudioEscenario"), Label).Text)
                End If
            End If
            ' Runs after the default above, so an explicit idEstudioEscenario in the query string
            ' decides which scenario ends up displayed.
            If Not IsNothing(Request("idEstudioEscenario")) Then
                VerAmenazas(Request("idEstudioEscenario"))
            End If
            If lblIdEmpresa.Text <> "" Then
                ' The label text is converted implicitly to Integer; the check above skips empty
                ' text, which would not convert.
                idEmpresa = lblIdEmpresa.Text ''''''''' Variable comunes para toda la pagina '''''''''''''''''''''''
            End If                                ''''''''' cuando se compartan variables comunes entre los pages
            If lblIdEstudio.Text <> "" Then
                idEstudio = lblIdEstudio.Text '''''''''''''''''''' Variable comunes para toda la pagina '''''''''''''''''''''''
            End If                              ''''''''' cuando se compartan variables comunes entre los pages
        End If
        ' These three steps run on postbacks too, after any first-load binding, so the counter set
        ' during RowDataBound is already filled.
        ValidarsiExistenToDos()
        ValidarEstados()
        Dim pasosIncompletosEtpaSeis As New audDaoEscenarioAmenazaControl
        ' Called on every request with the study id from the query string.
        pasosIncompletosEtpaSeis.BorrarControlesdeEtapa5queyanopasanyEstanasociadosEnEtapa6(Request("idEstudio"))

    End Sub
    ''' <summary>
    ''' Picks which stage transition to mark as "T" in the site map. The count comes either from
    ''' unfinished scenarios bound this request or from lblContador, which holds 2 from an earlier
    ''' request. Example: on first load with 3 unfinished scenarios, contador is 3, so the second
    ''' branch runs and stores 2. On a later postback nothing rebinds and contador starts at 0, but
    ''' the stored "2" raises it to 2, so the same branch runs again.
    ''' </summary>
    Private Sub ValidarEstados()
        Dim dao As New audDaoEstadosEtapas
        Dim dts As DataSet = dao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Only the first-load grid binding increments contador, so on postbacks the state has to
        ' come from this label.
        If lblContador.Text = "2" Then
            contador = contador + 2
        End If
        ' And does not short-circuit, so the dataset's first row is read even when contador is
        ' nonzero. This branch runs only when every scenario is finished and the highest completed
        ' step is below the id parameter.
        If contador = 0 And dts.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''Actualiza estado a la etapa '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim daoMapaSitio As SiteMapDao
            daoMapaSitio = SiteMapDao.ObtenerInstancia
            daoMapaSitio.ActualizarEstados(Request("idEmpresa"), Request("IdEstudio"), "T", "0404050201", "040405020201")
            Dim m As EncabezadoAudap = Me.Master
            Me.Parametros = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' The menu is reloaded after the state update so it reflects the new stage states.
            m.CargarMenu("0404", 8, Parametros, Request("idEstudio"), Request("IdEmpresa"))
            ' 0 stored so later postbacks do not take the unfinished branch.
            lblContador.Text = 0
        End If
        If contador > 0 Then
            Dim daoMapaSitio As SiteMapDao
            daoMapaSitio = SiteMapDao.ObtenerInstancia
            daoMapaSitio.ActualizarEstados(Request("idEmpresa"), Request("IdEstudio"), "T", "04040501", "0404050201")
            Dim m As EncabezadoAudap = Me.Master
            Me.Parametros = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            m.CargarMenu("0404", 8, Parametros, Request("idEstudio"), Request("IdEmpresa"))
            ' 2 stored so later postbacks, where contador is not recounted, keep taking this
            ' branch.
            lblContador.Text = 2
        End If


    End Sub
    ''' <summary>
    ''' Turns the to-do button red when any note in its trimmed estado column reads "P", and green
    ''' otherwise, including when there are no notes.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim existenToDos As Boolean = False
        Dim dao As New audDaoNotasauditor
        Dim dts As DataSet
        Dim daoU As New DaoUsuario
        Dim dtsU As DataSet = daoU.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Users with the Consultor profile or profile 17 see only their own auditor notes; every
        ' other profile gets the supervisor query without a user filter.
        If dtsU.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dtsU.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dts = dao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dts = dao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If
        For Each dr As DataRow In dts.Tables(0).Rows
            If Trim(dr.Item("estado")) = "P" Then
                existenToDos = True
                Exit For
            End If
        Next
        If existenToDos = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub
    ''' <summary>
    ''' Fills the company and study name labels from the first row of the loaded study, so the study
    ''' must exist.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim sgre As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        ds = sgre.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
        If ds.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub
    ''' <summary>
    ''' Binding here fires gvListaEscenarios_RowDataBound for each row, which is where contador is
    ''' counted.
    ''' </summary>
    Private Sub CargarEscenarios(ByVal idEstudio As Integer)
        Dim ds As DsEstudioEscenario
        Dim sgrec As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        ds = sgrec.ConsultarEscenariosDeEstudioParaEvaluacionProteccionOfrecida(idEstudio)
        gvListaEscenarios.DataSource = ds
        gvListaEscenarios.DataBind()
    End Sub
    ''' <summary>
    ''' Shows the threats for one study-scenario. The id is also written to lblIdEstudioEscenario,
    ''' because later postbacks and the threat RowDataBound read it from there, not from the field.
    ''' </summary>
    Private Sub VerAmenazas(ByVal EscenarioEstudio As Integer)
        idEstudioEscenario = EscenarioEstudio
        lblIdEstudioEscenario.Text = idEstudioEscenario
        Dim ds As DsEstudioAmenazaEscenario
        Dim sgrec As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        ds = sgrec.ConsultarAmenazasPorEscenarioConSeleccion(idEstudioEscenario)
        ' With no selected threats the grid is hidden and a localized message is shown in its
        ' place.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvLitaAmenazas.Visible = False
            lblNoAmenaza.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblEscenarioSinSeleccionAmenazas"))
            lblNoAmenaza.Visible = True
        Else
            lblNoAmenaza.Visible = False
            gvLitaAmenazas.DataSource = ds
            gvLitaAmenazas.Visible = True
            Dim temstring As String = Me.GetGlobalResourceObject("Idioma", "lblEvaluacion") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
            ' The header is set before DataBind. The fourth column's title is the localized
            ' evaluation text followed by the asterisk resource.
            gvLitaAmenazas.Columns(3).HeaderText = temstring
            gvLitaAmenazas.DataBind()

        End If
        obtenerNombreEscenario(idEstudioEscenario)
    End Sub
    ''' <summary>
    ''' The VER command's argument is the study-scenario id of the clicked row. Only
    ''' ExceptionLogicaNegocio is caught and displayed; other exceptions propagate.
    ''' </summary>
    Protected Sub gvListaEscenarios_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEscenarios.RowCommand
        Try
            If (e.CommandName = "VER") Then
                ''''''''''''''''''''' ASIGNAR ESTUDIO ESCENARIO AMENAZA POR ESCENARIO '''''''''''''''''''''''''''''''''
                VerAmenazas(CInt(e.CommandArgument))
            End If 'Fin If

        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub 'gvListaEscenarios_RowCommand
    ''' <summary>
    ''' Builds the caption as the localized scenario label, then ":  ", the scenario id, "-" and its
    ''' description, all from the first returned row.
    ''' </summary>
    Protected Sub obtenerNombreEscenario(ByVal idEstudioEscenario As Integer)
        Dim ds As DsEstudioEscenario
        Dim sgrtres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ds = sgrtres.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        lblDatosEscenario.Text = Me.GetGlobalResourceObject("Idioma", "lblEscenario") & ":  " & ds.TblEstudioEscenario(0).idEscenario & "-" & ds.TblEstudioEscenario(0).descripcionEscenario
        lblDatosEscenario.Visible = True

    End Sub
    ''' <summary>
    ''' A row whose hidden state label is not exactly "True" shows the localized "No" and adds one
    ''' to contador.
    ''' </summary>
    Protected Sub gvListaEscenarios_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEscenarios.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim estado As Label = e.Row.FindControl("lblEstado")
            Dim terminado As Label = e.Row.FindControl("lblTerminado")
            If estado.Text = Boolean.TrueString Then
                terminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                terminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
                contador = contador + 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the scenario id from the label because the private field is reset on each postback.
    ''' The redirect forwards the threat and scenario ids together with the user, company, study and
    ''' id parameters.
    ''' </summary>
    Protected Sub gvLitaAmenazas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvLitaAmenazas.RowCommand
        Try
            If (e.CommandName = "VER") Then
                Dim idEstudioAmenaza As Integer = CInt(e.CommandArgument)
                idEstudioEscenario = lblIdEstudioEscenario.Text
                Response.Redirect("EvaluarProteccionOfrecida.aspx?IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & _
                                  "&idUsuario=" & Request("idUsuario") & "&idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id"))
            End If 'Fin If  
        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub 'gvLitaAmenazas_RowCommand
    ''' <summary>
    ''' Finished threats cost one extra service call per row to fetch the recorded existing
    ''' protection. For example, a finished threat shows as the localized "Yes" followed by "
    ''' (value)". This depends on lblIdEstudioEscenario having been set by VerAmenazas before the
    ''' grid was bound.
    ''' </summary>
    Protected Sub gvLitaAmenazas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvLitaAmenazas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim estado As Label = e.Row.FindControl("lblEstadoAmenaza")
            Dim terminado As Label = e.Row.FindControl("lblTerminado")
            Dim idEstudioAmenaza As Label = e.Row.FindControl("lblidEstudioAmenaza")
            If estado.Text = Boolean.TrueString Then
                Dim ds As DsEstudioAmenazaEscenario
                Dim sgre4 As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
                ds = sgre4.ConsultarEvaluacionAmenaza(idEstudioAmenaza.Text, lblIdEstudioEscenario.Text)
                terminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi")) + " (" + ds.TblEstudioAmenazaEscenario(0).proteccionExistente + ")"
            Else
                terminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    
    End Sub

    ''' <summary>
    ''' Opens the auditor notes list with the same company, study, id and user parameters, so its
    ''' notes match the ones used to colour this button.
    ''' </summary>
    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarToDos.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Opens the existing-protection report for the same study, passing the company, user and id
    ''' parameters along.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/Etapa4/ReporteProteccionExistentePorEscenarioAmenaza.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
