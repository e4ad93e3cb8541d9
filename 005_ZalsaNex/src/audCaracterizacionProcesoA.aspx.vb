Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Class audCaracterizacionProcesoA
    Inherits BasePage

    ''' <summary>
    ''' These fields live only for one request, because a new page instance serves each request.
    ''' Page_Load refills them from the id labels at its end, so handlers that run later in a
    ''' postback see the values worked out on the first load.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudio As Integer
    Dim idTipoEstudio As Integer
    Dim idTipoEscenario As Integer
    Dim idProceso As Integer
    ''' <summary>
    ''' This holds the query string handed to the master page's menu and path on the first load. It
    ''' is rebuilt on each first load and is not carried across postbacks.
    ''' </summary>
    Dim parametros As String


    ''' <summary>
    ''' Carga la Pagina
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The business error control is hidden at the start of every request, so errors from a
        ' failed save show only in the response to that save.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim masterEntrada As EncabezadoAudap = Master
            ' The string is built from the request values as they stand, so a missing key becomes
            ' an empty segment rather than being left out.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            masterEntrada.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            masterEntrada.RutaPagina("04040202", parametros)
            ' The to-do button colour is only worked out on the first load, and postbacks keep
            ' whatever colour was set then.
            ValidarsiExistenToDos()


            ' Request values are strings, and assigning them to these Integer fields relies on
            ' implicit conversion, so a non-numeric id throws InvalidCastException.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                ' Besides returning the study type, this call fills the company and study name
                ' labels. The type picks which of the three heading labels is shown, and any type
                ' other than 2, 3 or 4 leaves all of them hidden.
                idTipoEstudio = ObtenerTipoEstudio(idEstudio)
                If idTipoEstudio = 2 Then
                    lblCaracterizacionProceso.Visible = True
                ElseIf idTipoEstudio = 3 Then
                    lblCaracterizacionIT.Visible = True
                ElseIf idTipoEstudio = 4 Then
                    lblCaracterizacionTI.Visible = True
                End If
                ' The study type goes in as the second argument, but the scenario list itself is
                ' read by the study id from the request.
                LlenarEscenarios(idEmpresa, idTipoEstudio)
                lblIdTipoEstudio.Text = idTipoEstudio
                ' When a characterization exists, the process id is looked up, the form is filled
                ' and the id is stored in lblIdProceso so later saves send it. Otherwise Siguiente
                ' stays disabled until a first save succeeds.
                If ExisteCaracterizacionProceso(Request("IdEstudio")) Then
                    idProceso = ConsultarProceso(idEstudio)
                    CargarProceso(idProceso)
                    lblIdProceso.Text = idProceso
                    ValidarEstados()
                Else
                    lnkSiguiente.Enabled = False
                End If

            End If

            ' These labels carry the company and study ids across postbacks for the rereads below.
            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudio.Text = Request("IdEstudio")

        End If

        ' This runs on every request. An empty label leaves its field at the Integer default of 0;
        ' for example, a study with no process yet keeps lblIdProceso empty, so idProceso is 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

        If lblIdTipoEstudio.Text <> "" Then
            idTipoEstudio = lblIdTipoEstudio.Text
        End If

        If lblIdProceso.Text <> "" Then
            idProceso = lblIdProceso.Text
        End If

        ' Permissions are checked on postbacks too, so the save button is disabled again on every
        ' request for the restricted profiles or a closed stage.
        validarPermisos()
    End Sub

    ''' <summary>
    ''' valida si es editar o continuar
    ''' </summary>
    ''' <remarks></remarks>
    Sub ValidarEstados()

        ' Reloads the stored process and then may move the stage state forward. It compares the
        ' highest finished step with the id in the request and uses whether the study has areas to
        ' choose the code sent to ActualizarEstados.
        Dim DaoEstadoProceso As Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioArea
        Dim masterEntrada As EncabezadoAudap = Master
        DaoEstadoProceso = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioArea
        'Se valida si el estado de la etapa esta en terminado 
        If ExisteCaracterizacionProceso(Request("IdEstudio")) Then
            CargarProceso(ConsultarProceso(Request("IdEstudio")))


            Dim dsAreasEstudio As DsEstudioArea = DaoEstadoProceso.ConsultarAreasPorIdEstudio(Request("idEstudio"), "")

            Dim dato As DataSet

            Dim DaoEstados = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
            dato = DaoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))


            ' Worked case: with maximo 3, id "5" and at least one area row, the first branch runs.
            ' With maximo 5 and id "5" and some areas, nothing is updated. With no area rows, the
            ' second branch runs whatever maximo is. The step query must return a row in its first
            ' table, or Rows(0) throws.
            If dato.Tables(0).Rows(0)("maximo") < Trim(Request("id")) And dsAreasEstudio.TblEstudioArea.Rows.Count > 0 Then
                Dim daoActualizarEstados As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
                ' The two branches send the same arguments except for the last code.
                daoActualizarEstados.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040203")
                Dim parametrosMenu As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                ' The menu is rebuilt after the update so that it is drawn from the new states.
                masterEntrada.CargarMenu("0404", 8, parametrosMenu, Request("idEstudio"), Request("idEmpresa"))
            ElseIf dsAreasEstudio.TblEstudioArea.Rows.Count = 0 Then
                Dim daoActualizarEstados As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
                daoActualizarEstados.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040202")
                Dim parametrosMenu As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                masterEntrada.CargarMenu("0404", 8, parametrosMenu, Request("idEstudio"), Request("idEmpresa"))
            End If
        End If


    End Sub

    ''' <summary>
    ''' Valida los permisos
    ''' </summary>
    ''' <remarks></remarks>
    Sub validarPermisos()


        ' The stage state is read before the profile check because the condition below needs its
        ' first row.
        Dim daoCierreEtapas = New audDaoCierreEtapas
        Dim detessta As DataSet
        detessta = daoCierreEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        Dim sesionActual As Sesion
        sesionActual = Session(WebCambios.DATOS_SESION)

        Dim dao As New DaoUsuario
        ' The profile is looked up for the user held in session under WebCambios.DATOS_SESION, for
        ' the company in the request.
        Dim PerfilUsuarioDs As DataSet = dao.PerfilUsuario(sesionActual.IdUsuario, CInt(Request("idEmpresa")), 0)
        ' Response.Redirect with one argument ends the response, so Rows(0) below is only reached
        ' when a profile row exists.
        If PerfilUsuarioDs.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If


        ' VB Or evaluates every operand, so EstadoE5 is read even when the profile already
        ' matches, and the stage dataset must have a row. Saving is disabled for the two named
        ' profiles, profile 17, or when EstadoE5 is "T"; otherwise the button keeps its markup
        ' state.
        If ( _
         PerfilUsuarioDs.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
         Or PerfilUsuarioDs.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or PerfilUsuarioDs.Tables(0).Rows(0)("idPerfil") = 17 _
         Or detessta.Tables(0).Rows(0)("EstadoE5") = "T") Then

            btnGuardar.Enabled = False
        End If


    End Sub



    ''' <summary>
    ''' Colours the to-do button red when any note is pending and green otherwise, including when no
    ''' notes come back. It repeats the profile lookup and redirect used by validarPermisos.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim To_Dos As Boolean = False
        Dim DaoNotas = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim notas As DataSet
        Dim sesionActual As Sesion
        sesionActual = Session(WebCambios.DATOS_SESION)
        Dim daoUsuarioPerfil As New DaoUsuario
        Dim PerfilUsuarioDs As DataSet = daoUsuarioPerfil.PerfilUsuario(sesionActual.IdUsuario, Request("idEmpresa"), 0)
        If PerfilUsuarioDs.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Consultor and profile 17 go through the auditor query, which also takes their user id.
        ' Every other profile goes through the supervisor query without it. Both pass
        ' Request("id") and 0.
        If (PerfilUsuarioDs.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or PerfilUsuarioDs.Tables(0).Rows(0)("idPerfil") = 17) Then
            notas = DaoNotas.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, sesionActual.IdUsuario)
        Else
            notas = DaoNotas.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If
        For Each row As DataRow In notas.Tables(0).Rows
            ' Trim lets a padded "P " match, and the loop stops at the first match. CStr throws on
            ' a DBNull estado.
            If Trim(CStr(row.Item("estado"))) = "P" Then
                To_Dos = True
                Exit For
            End If
        Next
        If To_Dos Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Obtiene o consulta el tipo de estudio 
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio a cargar</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ObtenerTipoEstudio(ByVal idEstudio As Integer)
        ' With no As clause the function returns Object, which the caller converts to Integer.
        ' Only the first row is read, so an unknown study throws instead of returning a default.
        Dim dsEstudioCargado As DsEstudio
        Dim logica As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudioCargado = logica.CargarEstudio(idEstudio)
        lblNombreEmpresa.Text = dsEstudioCargado.TblEstudio.Item(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudioCargado.TblEstudio.Item(0).nombreEstudio
        Return dsEstudioCargado.TblEstudio.Item(0).idTipoEstudio
    End Function

    ''' <summary>
    ''' Consulta el proceso por medio del estudio y su identificador 
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio a cargar</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConsultarProceso(ByVal idEstudio As Integer)
        Dim dsProcesoConsultado As DsProceso
        Dim logica As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsProcesoConsultado = logica.ConsultarProceso(idEstudio)
        ' The label is written here as well as by Page_Load, so ValidarEstados also refreshes it.
        lblIdProceso.Text = dsProcesoConsultado.TblProceso.Item(0).idProceso

        ' Siguiente is enabled exactly when the stored id text is non-empty.
        If lblIdProceso.Text <> "" Then
            lnkSiguiente.Enabled = True
        Else
            lnkSiguiente.Enabled = False
        End If
        Return dsProcesoConsultado.TblProceso.Item(0).idProceso
    End Function

    ''' <summary>
    ''' Llena los escenarios del estudio
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la empresa del estudio</param>
    ''' <param name="idTipoEscenario">Identificador del tipo de escenario </param>
    ''' <remarks></remarks>
    Private Sub LlenarEscenarios(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer)
        Dim daoEscenarios As New DaoEstudioEscenario
        Dim dsEscenarios As DsEstudioEscenario
        ' The query uses the study id from the request, not the parameters of this method.
        dsEscenarios = daoEscenarios.ConsultarEscenariosPorIdEstudio(Request("idEstudio"), "")

        ' An empty result hides the grid instead of binding an empty list.
        If dsEscenarios.TblEstudioEscenario.Rows.Count <= 0 Then
            gvListaEscenario.Visible = False
        Else
            gvListaEscenario.DataSource = dsEscenarios
            gvListaEscenario.DataBind()
            gvListaEscenario.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Verifica si existe una caracterizacion de proceso
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio del proceso </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExisteCaracterizacionProceso(ByVal idEstudio As Integer)
        Dim exist As Boolean
        Dim logicaNegocio As ISistemaGestionRiesgosEtapaUno
        logicaNegocio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        exist = logicaNegocio.ConsultarExistenciaCaracterizacionProceso(idEstudio)
        Return exist
    End Function

    ''' <summary>
    ''' Fills the form from the first process row. Each nullable column gets an explicit empty
    ''' string when null, so text from an earlier fill, such as before a save, is cleared rather
    ''' than kept.
    ''' </summary>
    Protected Sub CargarProceso(ByVal idProceso As Integer)
        Dim dsProcesoCargado As DsProceso
        Dim logicaNegocio As ISistemaGestionRiesgosEtapaUno
        logicaNegocio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsProcesoCargado = logicaNegocio.CargarProceso(idProceso)
        ' The process name is read without a null check, unlike the other columns.
        txtNombreProceso.Text = dsProcesoCargado.TblProceso(0).nombreProceso
        If dsProcesoCargado.TblProceso.Item(0).IsobjetivoEstudioNull Then
            txtObjetivo.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IsobjetivoEstudioNull Then
            txtObjetivo.Text = dsProcesoCargado.TblProceso(0).objetivoEstudio
        End If
        If dsProcesoCargado.TblProceso.Item(0).IsinicioEstudioNull Then
            txtInicioProceso.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IsinicioEstudioNull Then
            txtInicioProceso.Text = dsProcesoCargado.TblProceso(0).inicioEstudio
        End If
        If dsProcesoCargado.TblProceso.Item(0).IsfinEstudioNull Then
            txtFinProceso.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IsfinEstudioNull Then
            txtFinProceso.Text = dsProcesoCargado.TblProceso(0).finEstudio
        End If
        If dsProcesoCargado.TblProceso.Item(0).IsentradaEstudioNull Then
            txtEntradas.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IsentradaEstudioNull Then
            txtEntradas.Text = dsProcesoCargado.TblProceso(0).entradaEstudio
        End If
        If dsProcesoCargado.TblProceso.Item(0).IssalidaEstudioNull Then
            txtSalidas.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IssalidaEstudioNull Then
            txtSalidas.Text = dsProcesoCargado.TblProceso(0).salidaEstudio
        End If
        If dsProcesoCargado.TblProceso.Item(0).IsclienteEstudioNull Then
            txtClientes.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IsclienteEstudioNull Then
            txtClientes.Text = dsProcesoCargado.TblProceso(0).clienteEstudio
        End If
        If dsProcesoCargado.TblProceso.Item(0).IsproveedorEstudioNull Then
            txtProveedores.Text = ""
        End If
        If Not dsProcesoCargado.TblProceso.Item(0).IsproveedorEstudioNull Then
            txtProveedores.Text = dsProcesoCargado.TblProceso(0).proveedorEstudio
        End If
    End Sub

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Page.IsValid reflects the custom validators below, which ASP.NET runs before this
        ' handler when the button causes validation.
        If Page.IsValid Then
            AgregarProceso()
        End If
    End Sub

    ''' <summary>
    ''' Agregamos el proceso
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AgregarProceso()
        ' Builds a one-row DsProceso from the form, saves it together with an empty scenario
        ' dataset, then reloads the form from the id the save returns.
        Dim logicaNegocio As ISistemaGestionRiesgosEtapaUno

        Dim dsProcesos As DsProceso
        dsProcesos = New Com.Alvozo.LogicaNegocio.DsProceso
        dsProcesos.TblProceso.AddTblProcesoRow(dsProcesos.TblProceso.NewTblProcesoRow())
        ' When no process is stored yet, as on a study's first save, 0 is sent. After a successful
        ' save the label holds the returned id, so a second click sends that id instead.
        If lblIdProceso.Text <> "" Then
            dsProcesos.TblProceso.Item(0).idProceso = CInt(lblIdProceso.Text)
        Else
            dsProcesos.TblProceso.Item(0).idProceso = 0
        End If
        dsProcesos.TblProceso.Item(0).idEstudio = CInt(lblIdEstudio.Text)
        dsProcesos.TblProceso.Item(0).nombreProceso = txtNombreProceso.Text
        dsProcesos.TblProceso.Item(0).objetivoEstudio = txtObjetivo.Text
        dsProcesos.TblProceso.Item(0).entradaEstudio = txtEntradas.Text
        dsProcesos.TblProceso.Item(0).salidaEstudio = txtSalidas.Text
        dsProcesos.TblProceso.Item(0).inicioEstudio = txtInicioProceso.Text
        dsProcesos.TblProceso.Item(0).finEstudio = txtFinProceso.Text
        dsProcesos.TblProceso.Item(0).clienteEstudio = txtClientes.Text
        dsProcesos.TblProceso.Item(0).proveedorEstudio = txtProveedores.Text
        ' The type comes from the label set on the first load and is converted implicitly from its
        ' text.
        dsProcesos.TblProceso.Item(0).idTipoEstudio = lblIdTipoEstudio.Text

        Dim dsEscenarios As DsEstudioEscenario
        ' The scenario dataset is passed with no rows.
        dsEscenarios = New DsEstudioEscenario

        Dim indNuevo As Integer
        indNuevo = 0

        Dim idUsuario As Integer
        Dim sesionActual As Sesion
        sesionActual = Session(WebCambios.DATOS_SESION)
        idUsuario = sesionActual.IdUsuario

        logicaNegocio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Try
            Dim dataBase As IDataBase
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim daoCaracterizacionProceso As New DaoCaracterizacion

            ' The returned id drives the reload and is remembered in lblIdProceso, so the form
            ' shows the saved values.
            Dim idProcesoGuardado As Integer = logicaNegocio.GuardarProceso(dsProcesos, dsEscenarios)
            CargarProceso(idProcesoGuardado)
            lblIdProceso.Text = idProcesoGuardado
            ' The success text comes from the global resource "Idioma" under the key lblExito.
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True

            btnGuardar.Visible = True
            lnkSiguiente.Enabled = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub

    Protected Sub cvNombreProceso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreProceso.ServerValidate
        ' args.Value is the text of the validated box, and its length is checked against that
        ' box's MaxLength. The message is rewritten on each validation; for example, a MaxLength
        ' of 200 formats the lblMaximoCaracter resource with 200.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreProceso.MaxLength)
        Me.cvNombreProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtNombreProceso.MaxLength())
    End Sub

    Protected Sub cvObjetivo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvObjetivo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtObjetivo.MaxLength)
        Me.cvObjetivo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtObjetivo.MaxLength())
    End Sub

    ''' <summary>
    ''' This follows the same length rule as the name check, using the start field's own MaxLength.
    ''' </summary>
    Protected Sub cvInicioProceso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvInicioProceso.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtInicioProceso.MaxLength)
        Me.cvInicioProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtInicioProceso.MaxLength())
    End Sub

    Protected Sub cvFinProceso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvFinProceso.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtFinProceso.MaxLength)
        Me.cvFinProceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtFinProceso.MaxLength())
    End Sub

    ''' <summary>
    ''' This follows the same length rule, using the inputs field's own MaxLength.
    ''' </summary>
    Protected Sub cvEntradas_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvEntradas.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtEntradas.MaxLength)
        Me.cvEntradas.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtEntradas.MaxLength())
    End Sub

    Protected Sub cvSalidas_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvSalidas.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtSalidas.MaxLength)
        Me.cvSalidas.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtSalidas.MaxLength())
    End Sub

    Protected Sub cvClientes_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvClientes.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtClientes.MaxLength)
        Me.cvClientes.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtClientes.MaxLength())
    End Sub

    ''' <summary>
    ''' This follows the same length rule, using the suppliers field's own MaxLength.
    ''' </summary>
    Protected Sub cvProveedores_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvProveedores.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtProveedores.MaxLength)
        Me.cvProveedores.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtProveedores.MaxLength())
    End Sub

    Protected Sub lnkSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkSiguiente.Click
        ' The ids are taken from the current request, not the labels. A postback posts back to the
        ' same URL, so the original query values are still present here.
        Response.Redirect("~/SistemaGestionRiesgos/CaracterizacionProcesoB.aspx?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim empresa As Integer = Request("IdEmpresa")
        ' The report page receives the same four values as the next step.
        Response.Redirect("~/Reportes/audEtapa2/audCaracterizacionProcesos.aspx?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

    End Sub

    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarToDos.Click
        ' The relative path resolves against this page's folder. The values pass through as given,
        ' with the company key written as IdEmpresa.
        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
