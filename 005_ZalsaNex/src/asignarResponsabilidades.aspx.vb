Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.HttpException
Imports Com.Alvozo.Core.Seguridad.Dao


Partial Public Class asignarResponsabilidades
    Inherits BasePage
    ''' <summary>
    ''' Query string shared with the master page's menu and breadcrumb. Page_Load fills it on the
    ''' first request and btnGuardarResponsables_Click rebuilds it. Example: idEmpresa=3,
    ''' idUsuario=7 and idEstudio=12 give "?idEmpresa=3&amp;idUsuario=7&amp;idEstudio=12".
    ''' </summary>
    Dim parametros As String
    ''' <summary>
    ''' Used only by validarEstados to write the stage states that the menu then displays.
    ''' </summary>
    Dim MenuEstados As SiteMapDao = New SiteMapDao
    Dim ValidacionesEstados As New audDaoEstadosEtapas
    ''' <summary>
    ''' Filled by validarEstados on each run and read only there, so it carries nothing between
    ''' requests.
    ''' </summary>
    Dim MaximoPaso As DataSet

#Region "Métodos de página"
    ''' <summary>
    ''' On the first GET this builds the menu and loads the grid, the default responsibility text
    ''' and the names. On every request, including postbacks, it then runs validarPermisos and
    ''' validarEstados. Load fires before button click handlers, so both checks run before any save
    ''' and again after the redirect that follows it.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Not (IsPostBack) Then

            Dim encabezado As EncabezadoAudap = Me.Master
            ' Request(...) looks the key up case-insensitively, so "IdEmpresa" and "idEmpresa"
            ' read the same value.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            encabezado.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("0404010105", parametros)

                ' Without a company id in the request the grid and labels keep their markup
                ' defaults, but the permission and state checks below still run.
                If Not IsNothing(Request("IdEmpresa")) Then
                    Call LlenarDatosAsignacionResponsabilidades()
                    CargarResponsabilidades()
                    Call obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
                End If
        End If
        ' The permission check comes first, so a user with no profile is redirected before any
        ' stage state is written.
        validarPermisos()
        validarEstados()
    End Sub
#End Region

#Region "funciones"
    ''' <summary>
    ''' validar permisos en el botón de guardar
    ''' </summary>
    ''' <remarks></remarks>
    Sub validarPermisos()
        ' The stage state and the user's profile are both read on every request. The session must
        ' hold a Sesion object under WebCambios.DATOS_SESION, or the cast fails.
        Dim validarEstados As New audDaoCierreEtapas
        Dim dsEstado As DataSet = validarEstados.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim perfil As DataSet
        Dim perfiles As New DaoUsuario
        perfil = perfiles.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect(url) ends the response, so the first-row reads below only run when a
        ' profile row exists.
        If perfil.Tables(0).Rows.Count = 0 Then

            Response.Redirect("~/Public/SinPermisos.aspx")

        End If
        ' VB's Or evaluates every operand, so dsEstado must also have a first row. Both save
        ' buttons are disabled for any listed profile value or when EstadoE5 is "T". Otherwise
        ' they keep their current state.
        If perfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or perfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or perfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or perfil.Tables(0).Rows(0)("idPerfil") = 17 Or dsEstado.Tables(0).Rows(0)("EstadoE5") = "T" Then
            btnGuardar.Enabled = False
            btnGuardarResponsables.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' validar el estado de la etapa según los porcentajes asignados
    ''' </summary>
    ''' <remarks></remarks>
    Sub validarEstados()
        ' Suma totals the assigned percentages and Notitle counts rows whose percentage is above
        ' zero. The stage counts as complete only when every row has a positive share, the total
        ' is exactly 100, and the stored maximum step is below the request's "id" value.
        Dim Suma As Integer = 0
        Dim Notitle As Integer
        Dim DaoAsignaEstudio = New audDaoAsignaResponsabilidades
        Dim tblListaAuditoresAsignados As DataSet = DaoAsignaEstudio.consultarAsignaciondeResponsabilidades(Request("idEmpresa"), Request("idEstudio"))
        For Each row As DataRow In tblListaAuditoresAsignados.Tables(0).Rows
            If row("porcentaje") > 0 Then
                Notitle = Notitle + 1
            End If
        Next
        ' With no rows Suma stays 0, so the ElseIf branch fires and shows the percentage warning.
        If tblListaAuditoresAsignados.Tables(0).Rows.Count > 0 Then
            Suma = Suma + CInt(tblListaAuditoresAsignados.Tables(0).Compute("sum(porcentaje)", "").ToString())
        End If
        MaximoPaso = ValidacionesEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Example: shares of 60 and 40 give Suma 100 and Notitle 2 for 2 rows, so this branch can
        ' run. Shares of 100 and 0 give Suma 100 but Notitle 1, so neither branch runs and the
        ' label and states stay as they were.
        If MaximoPaso.Tables(0).Rows(0)("maximo") < Trim(Request("id")) And Suma = 100 And Notitle = tblListaAuditoresAsignados.Tables(0).Rows.Count Then
            lblNosumaPorcentaje.Visible = False
            ' The menu is reloaded after the state update so the master page shows the new state
            ' in this same response. Both branches write "T" for "0404010101" but pass a different
            ' last code.
            MenuEstados.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010201")
            Dim encabezado As EncabezadoAudap = Me.Master
            Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            encabezado.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("0404010105", parametros)
        ElseIf Suma <> 100 Then
            ' Reached when the total is not 100, for example 60 and 30. Both the warning and a
            ' state update are applied.
            lblNosumaPorcentaje.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblSumaPorcentajeAuditores"))
            lblNosumaPorcentaje.Visible = True
            MenuEstados.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010105")
            Dim encabezado As EncabezadoAudap = Me.Master
            Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            encabezado.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("0404010105", parametros)
        End If
    End Sub
    ''' <summary>
    ''' Consulta del grid de disponibilidad del auditor
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlenarDatosAsignacionResponsabilidades()
        'Se llenan los datos asignación de responbilidades en el grid si estan dispoibles
        Dim daoAsignaEstudio = New audDaoAsignaResponsabilidades
        ' The third argument is 0. An empty result hides the grid and shows the "lblNoExiste"
        ' resource text instead.
        Dim tblListaAuditores As DataSet = daoAsignaEstudio.ConsultarListaAuditoresyResponsabilidades(Request("idEmpresa"), Request("idEstudio"), 0)
        If tblListaAuditores.Tables(0).Rows.Count <= 0 Then
            gvListaAsignaResponsabilidades.Visible = False
            lblError.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblError.Visible = True
        Else
            gvListaAsignaResponsabilidades.DataSource = tblListaAuditores.Tables(0)
            gvListaAsignaResponsabilidades.DataBind()
            gvListaAsignaResponsabilidades.Visible = True
            lblError.Visible = False
        End If
    End Sub

    ''' <summary>
    '''  consulta de nombre de empresa y estudio
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ' The study is loaded through the service located by LocalizadorServicios. Both labels
        ' come from the first TblEstudio row, so the study must exist. The string from the request
        ' is converted implicitly to the Integer parameter.
        Dim dsDatosEstudio As DsEstudio 'Ds de estudio
        Dim objServicio As ISistemaGestionRiesgosEtapaUno  'Interfase para cargar estudio
        'Se realiza la consulta de los datos del estudio
        objServicio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno),  _
            ISistemaGestionRiesgosEtapaUno)
        dsDatosEstudio = objServicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio(0).nombreEstudio   'Consulta del estudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio(0).nombreEmpresa   'Consulta de la empresa
    End Sub
    ''' <summary>
    ''' Consulta de responsabilidades
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub CargarResponsabilidades()
        ' Only the first row's nombreResponsabilidad is used, so the query must return at least
        ' one row. The EDITAR command can later overwrite this text box.
        Dim respAsig As New audDaoPlanAnualAuditoria
        Dim dsRespAsignada = respAsig.ConsultarResponsabilidadesAsignadasEnAuditorias()
        txtResponsabilidad.Text = dsRespAsignada.Rows(0).Item("nombreResponsabilidad")
    End Sub
#End Region

#Region "Eventos del grid"
    ''' <summary>
    ''' Evento que permite mandar a llamar al evento de editar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaAsignaResponsabilidades_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAsignaResponsabilidades.RowCommand
        'Llena el objeto fila del estudio para editar
        Dim idEmpresa As Integer = Request("IdEmpresa")
        ' CommandArgument is converted to Integer and holds the auditor's id, which is used for
        ' the lookup below.
        Dim idAuditor As Integer = e.CommandArgument
        Dim daoAsignaEstudio = New audDaoAsignaResponsabilidades
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    ' Loads that auditor's row into the edit fields, then switches the MultiView
                    ' to vwEdicion for btnGuardar_Click to save.
                    Dim dsAuditores As DataSet = daoAsignaEstudio.ConsultarListaAuditoresyResponsabilidadesporId(Request("idEmpresa"), Request("idEstudio"), idAuditor)
                    txtId.Text = dsAuditores.Tables(0).Rows(0)("idUsuario")
                    txtAuditor.Text = dsAuditores.Tables(0).Rows(0)("Auditor")
                    ' An idResponsabilidad above -1 means a responsibility already exists, so its
                    ' values are shown. Otherwise percentage and cost are blanked and
                    ' txtResponsabilidad keeps whatever text it already had.
                    If dsAuditores.Tables(0).Rows(0)("idResponsabilidad") > -1 Then
                        txtPorcentaje.Text = dsAuditores.Tables(0).Rows(0)("porcentaje")
                        txtCostoHora.Text = dsAuditores.Tables(0).Rows(0)("costohora")
                        txtResponsabilidad.Text = dsAuditores.Tables(0).Rows(0)("Responsabilidad")
                    Else
                        txtPorcentaje.Text = ""
                        txtCostoHora.Text = ""
                    End If
                    btnGuardar.Visible = True
                    lblExito.Visible = False
                    mvAsignaResponsabilidades.SetActiveView(vwEdicion)
            End Select
        Catch excepcionLogicaNegocio As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(excepcionLogicaNegocio)
        End Try
    End Sub

    ''' <summary>
    ''' Boton Guardar cuando se edita un auditor (Asigna responsabilidades)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Saves the auditor shown in vwEdicion. The auditor's current idResponsabilidad is re-read
        ' by the id in txtId, then stored together with the typed percentage and hourly cost.
        Dim valor As Integer
        'Instacia Objeto DaoAsignaEstudio
        Dim daoAsignaEstudio = New audDaoAsignaResponsabilidades

        Try
            'Consulta la responsabilidad del auditor a editar
            Dim dsRespAudotorEditar As DataSet = daoAsignaEstudio.ConsultarListaAuditoresyResponsabilidadesporId(Request("idEmpresa"), Request("idEstudio"), txtId.Text)

            'llamado al metodo para guardar en la tabla
            valor = daoAsignaEstudio.GuardarResponsabilidadAuditorPorCodigo(txtId.Text, Request("idEmpresa"), Request("idEstudio"), dsRespAudotorEditar.Tables(0).Rows(0)("idResponsabilidad"), txtPorcentaje.Text, txtCostoHora.Text)
            ' The grid is refilled and validarEstados rerun so the stage state reflects the new
            ' percentages before the page reloads.
            LlenarDatosAsignacionResponsabilidades()  'Consultar el grid con la asignación de responsabilidades
            validarEstados()
            ' Redirecting to a fresh GET with the same ids makes Page_Load run its first-request
            ' path and rebuild everything from the database.
            Response.Redirect("asignarResponsabilidades.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnGuardar.Visible = True
        Catch excepcionLogicaNegocio As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(excepcionLogicaNegocio)
            btnGuardar.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' lblIdUsuarios holds "0" for users not yet assigned. Any other value pre-checks the row and
    ''' shows its edit link, so only assigned auditors can be edited.
    ''' </summary>
    Protected Sub gvListaAsignaResponsabilidades_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAsignaResponsabilidades.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim checkSeleccionaUsuario As CheckBox = CType(e.Row.FindControl("ChkSeleccionaUsuario"), CheckBox)
            Dim lblIdUsuarios As Label = CType(e.Row.FindControl("lblIdUsuarios"), Label)
            If lblIdUsuarios.Text <> "0" Then
                checkSeleccionaUsuario.Checked = True
                CType(e.Row.FindControl("lnkEditar"), LinkButton).Visible = True
            Else
                CType(e.Row.FindControl("lnkEditar"), LinkButton).Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Evento que se gener último cuado se elige el botón de Guardar Responsabilidades
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnGuardarResponsables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarResponsables.Click
        ' Commits the checkbox selections in the grid. Checked rows are gathered into
        ' dsMasterUsuario and saved afterwards. Unchecked rows are deleted and have their
        ' permissions removed right away inside the loop, outside the Try, so errors there are not
        ' shown in ucErroresLN.
        Dim checkSeleccionado As CheckBox
        Dim daoAuditorRegional = New audDaoAuditorRegional
        Dim contador As Integer = 0 'Variable que se utuliza como contador para saber cuanto chash fueron seleccionados
        Dim dsMasterUsuario As New DsAsignaUsuario 'Se instancia el dataset que se requiere para guardar dentro de la base de datos
        Dim objDaoAsignaEstudio As New audDaoAsignaResponsabilidades 'Se instancia la interface de DAO para guardar el ds
        Dim codigoUsuario As Integer
        Dim lblIdUsuario As Label
        Dim row As GridViewRow

        For Each row In gvListaAsignaResponsabilidades.Rows
            If row.RowType = DataControlRowType.DataRow Then
                checkSeleccionado = DirectCast(row.FindControl("ChkSeleccionaUsuario"), CheckBox)
                lblIdUsuario = DirectCast(row.FindControl("lblIdUsuarios"), Label)
                If checkSeleccionado.Checked Then
                    ' Each checked row appends exactly one table row, so contador always indexes
                    ' the row just added.
                    dsMasterUsuario.TblAsignaUsuarios.AddTblAsignaUsuariosRow(dsMasterUsuario.TblAsignaUsuarios.NewTblAsignaUsuariosRow)
                    'Este código solo es de asignamiento rapido
                    't obtiene el codigo del usuario
                    codigoUsuario = CInt(row.Cells(1).Text)
                    ' Example: newly checked user 25 (label "0") gets UsuarioSeleccionado 25,
                    ' while already-assigned user 30 gets 0.
                    If lblIdUsuario.Text = "0" Then
                        dsMasterUsuario.TblAsignaUsuarios(contador).UsuarioSeleccionado = codigoUsuario
                    Else
                        dsMasterUsuario.TblAsignaUsuarios(contador).UsuarioSeleccionado = 0
                    End If
                    'Se last el código del usuario
                    codigoUsuario = CInt(row.Cells(1).Text)
                    dsMasterUsuario.TblAsignaUsuarios(contador).idUsuario = codigoUsuario
                    dsMasterUsuario.TblAsignaUsuarios(contador).idEstudio = Request("idEstudio")
                    dsMasterUsuario.TblAsignaUsuarios(contador).idEmpresa = Request("idEmpresa")
                    ' New assignments start with type, percentage and cost at 0. validarEstados
                    ' therefore sees a zero share until each auditor is edited.
                    dsMasterUsuario.TblAsignaUsuarios(contador).tipoResponsabilidad = 0
                    dsMasterUsuario.TblAsignaUsuarios(contador).porcentaje = 0
                    dsMasterUsuario.TblAsignaUsuarios(contador).CostoHora = 0
                    contador = contador + 1 'Contador el último debe ser un uno
                ElseIf Not checkSeleccionado.Checked Then
                    codigoUsuario = CInt(row.Cells(1).Text)
                    ' Deletion runs for every unchecked row, whether or not that user was assigned
                    ' before.
                    objDaoAsignaEstudio.EliminarUsuariosAntesSeleccionados(Request("idEmpresa"), Request("idEstudio"), codigoUsuario)
                    DesAsignarPermisosUsuarios(codigoUsuario, Request("idEstudio"))
                End If
            End If
        Next

        Try
            'Guardar la fila usuario del master detail 
            For Each ConstUsuario As DsAsignaUsuario.TblAsignaUsuariosRow In dsMasterUsuario.TblAsignaUsuarios.Rows
                objDaoAsignaEstudio.GuardarUsuariosSeleccionados(ConstUsuario)
                AsignarPermisosUsuarios(ConstUsuario("idUsuario"), Request("idEstudio"))
            Next
            ' The reload repeats the first-request path, so the grid shows the stored selections.
            Response.Redirect("asignarResponsabilidades.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            Dim encabezado As EncabezadoAudap = Me.Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            encabezado.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("0404010105", parametros)
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

        Catch excepcionLogicaNegocio As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(excepcionLogicaNegocio)
            btnGuardar.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Reads all of the user's records with an empty study filter. Nothing happens when there are
    ''' none, or when the first record's idPerfil is "16" or "18". With exactly one record whose
    ''' idEstudio is null, that record is updated for this study. With one record for another study,
    ''' or several records, a new record is added using the user's company profile. In every case
    ''' this only happens if the study has no record yet.
    ''' </summary>
    Sub AsignarPermisosUsuarios(ByVal idUsuario As Integer, ByVal idEstudio As Integer)
        Dim daoAuditorRegional = New audDaoAuditorRegional
        Dim consulta As DataSet = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, "")
        If consulta.Tables(0).Rows.Count > 0 Then
            If consulta.Tables(0).Rows(0)("idPerfil") <> "16" And consulta.Tables(0).Rows(0)("idPerfil") <> "18" Then
                If consulta.Tables(0).Rows.Count = 1 Then
                    ' Example: the user's only record has a null idEstudio and study 12 has no
                    ' record, so ActualizapermisosUsuarioEstudio is called. If that record had
                    ' idEstudio 5 instead, AgregaPermisosEnUsuarioEstudio would be called.
                    If consulta.Tables(0).Rows(0)("idEstudio") Is DBNull.Value Then
                        consulta = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)
                        If consulta.Tables(0).Rows.Count = 0 Then
                            daoAuditorRegional.ActualizapermisosUsuarioEstudio(idEstudio, idUsuario)
                        End If
                    Else
                        consulta = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)
                        If consulta.Tables(0).Rows.Count = 0 Then
                            Dim perfiles As New DaoUsuario
                            Dim perfil As DataSet = perfiles.PerfilUsuario(idUsuario, Request("idEmpresa"), 0)
                            ' PerfilUsuario must return a row, since its idPerfil is stored with
                            ' the new record.
                            daoAuditorRegional.AgregaPermisosEnUsuarioEstudio(idUsuario, Request("idEmpresa"), perfil.Tables(0).Rows(0)("idPerfil"), idEstudio)
                        End If
                    End If
                ElseIf consulta.Tables(0).Rows.Count > 1 Then
                    ' This reads the study from the request. The only caller passes that same
                    ' value as idEstudio.
                    consulta = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, Request("idEstudio"))
                    If consulta.Tables(0).Rows.Count = 0 Then
                        Dim perfiles As New DaoUsuario
                        Dim perfil As DataSet = perfiles.PerfilUsuario(idUsuario, Request("idEmpresa"), 0)
                        daoAuditorRegional.AgregaPermisosEnUsuarioEstudio(idUsuario, Request("idEmpresa"), perfil.Tables(0).Rows(0)("idPerfil"), idEstudio)
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Follows the same profile and record-count checks as AsignarPermisosUsuarios. Nothing changes
    ''' unless exactly one record exists for this study. If that is the user's only record,
    ''' QuitarpermisosUsuarioEstudio is called. If the user has other records,
    ''' EliminapermisosUsuarioEstudio is called.
    ''' </summary>
    Sub DesAsignarPermisosUsuarios(ByVal idUsuario As Integer, ByVal idEstudio As Integer)
        Dim daoAuditorRegional = New audDaoAuditorRegional
        Dim consulta As DataSet = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, "")
        If consulta.Tables(0).Rows.Count > 0 Then
            ' And evaluates both comparisons. Either value skips all permission changes.
            If consulta.Tables(0).Rows(0)("idPerfil") <> "16" And consulta.Tables(0).Rows(0)("idPerfil") <> "18" Then
                If consulta.Tables(0).Rows.Count = 1 Then
                    consulta = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)
                    If consulta.Tables(0).Rows.Count = 1 Then
                        daoAuditorRegional.QuitarpermisosUsuarioEstudio(idEstudio, idUsuario)
                    End If
                ElseIf consulta.Tables(0).Rows.Count > 1 Then
                    consulta = daoAuditorRegional.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)
                    If consulta.Tables(0).Rows.Count = 1 Then
                        Dim perfiles As New DaoUsuario
                        Dim perfil As DataSet = perfiles.PerfilUsuario(idUsuario, Request("idEmpresa"), 0)

                        ' Reached only when the user has several records and exactly one of them
                        ' belongs to this study.
                        daoAuditorRegional.EliminapermisosUsuarioEstudio(idEstudio, idUsuario)
                    End If
                End If
            End If
        End If
    End Sub


#End Region
End Class
