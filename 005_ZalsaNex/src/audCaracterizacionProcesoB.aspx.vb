Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports System.Drawing.Imaging
Imports InterfazLogicaNegocio = Com.Alvozo.LogicaNegocio

Public Class audCaracterizacionProcesoB
    Inherits BasePage
    ''' <summary>
    ''' Page fields are rebuilt on every request because the page object is new each time; Page_Load
    ''' restores idEmpresa and idEstudio from hidden labels on postbacks, while idProceso is only
    ''' kept in lblIdProceso.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudio As Integer
    Dim idTipoEstudio As Integer
    Dim idTipoEscenario As Integer
    Dim idProceso As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request so errors shown after a failed save on an earlier
        ' postback do not stay on screen.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim menu = CType(Master, EncabezadoAudap)
            menu.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"), CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))

            ' The ids come from the query string only on the first GET; a missing parameter leaves
            ' the field at 0.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = CInt(Request("IdEstudio"))
                ' LlenarDatosAreas reads the idEstudio field rather than taking it as an argument,
                ' so idEstudio must be assigned on the line above before this call.
                LlenarDatosAreas(idEmpresa)
                ' ConsultarProceso returns the process of this study, which CargarProceso then
                ' loads into the text boxes; both expect the study to already have a process row.
                idProceso = ConsultarProceso(idEstudio)
                CargarProceso(idProceso)
                obtenerNombreEmpresaAndEstudio(idEstudio)
            End If


            ' The labels carry the ids across postbacks in view state; when IdEstudio was absent,
            ' lblIdProceso holds 0 and a later save would send process id 0.
            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudio.Text = Request("IdEstudio")
            lblIdProceso.Text = idProceso

        End If
        ' On postbacks the block above is skipped, so the fields are refilled from the labels; an
        ' empty label leaves the field at 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If
        ' Runs on every request, first load and postbacks alike, after the ids are restored, so
        ' the save button's state is always recomputed from the current profile.
        validarPermisos()
    End Sub

    ''' <summary>
    ''' Looks up the session user's profile for the company in the query string; with no profile the
    ''' user is sent away, and some profiles get a read-only page.
    ''' </summary>
    Sub validarPermisos()
        Dim daoUsuario As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        daoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Assumes the session already holds a Sesion object; the user id is passed to the data
        ' access layer as a string.
        Dim idUsuarioSesion As String = CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario.ToString()
        Dim ds As DataSet = daoUsuario.PerfilUsuario(idUsuarioSesion, Request("idEmpresa"), 0)
        If ds.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with a single argument ends the response, so execution does not
            ' reach the Rows(0) reads below when no profile row exists.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked; for any of these profiles the save button is
        ' disabled but the page still shows the data.
        If (ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa) Or _
            (ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Or _
            (ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor) Or _
            (ds.Tables(0).Rows(0).Item("idPerfil") = 17) Then
            btnGuardar.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Fills the header labels with the study and company names taken from the first row the
    ''' service returns for the study.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        '******************************************
        ' crear el servicio de la etapa uno
        '******************************************
        Dim servicioEtapaUno As InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        '******************************************
        ' Crear el Dataset para pintar la grilla
        '******************************************
        Dim dsEstudios As LogicaNegocio.DsEstudio


        servicioEtapaUno = CType( _
        localizadorServicios.ObtenerServicio(localizadorServicios.SistemaGestionRiesgosEtapaUno), _
        InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        dsEstudios = servicioEtapaUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudios.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudios.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object; the value is converted to Integer when
    ''' assigned in Page_Load. Only the first process row is used, and index 0 on an empty table
    ''' throws.
    ''' </summary>
    Private Function ConsultarProceso(ByVal IdEstudio As Integer)

        Dim dsProceso As LogicaNegocio.DsProceso

        ' --Obtencion del servicio
        Dim servicioEtapaUno As InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioEtapaUno = CType( _
        localizadorServicios.ObtenerServicio(localizadorServicios.SistemaGestionRiesgosEtapaUno), _
        InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        'Consulta de inforamcion del Proceso
        dsProceso = servicioEtapaUno.ConsultarProceso(IdEstudio)
        Return (dsProceso.TblProceso(0).idProceso)

    End Function

    ''' <summary>
    ''' Binds the areas of the current study and company to the grid, or shows the no-areas label
    ''' when the service returns no rows.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEmpresa As Integer)
        Dim servicioEtapaUno As InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioEtapaUno = CType( _
        localizadorServicios.ObtenerServicio(localizadorServicios.SistemaGestionRiesgosEtapaUno), _
        InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        '******************************************
        ' Crear el Dataset para pintar la grilla
        '******************************************
        Dim dsEstudioAreas As LogicaNegocio.DsEstudioArea
        ' The idEstudio field is used here, not a parameter, so the caller must have set it first.
        dsEstudioAreas = servicioEtapaUno.ConsultarAreasEstudios(idEstudio, idEmpresa)
        ' Exactly one of the grid and lblNoArea is visible after this branch.
        If dsEstudioAreas.Tables(0).Rows.Count <= 0 Then
            gvListaArea.Visible = False
            lblNoArea.Visible = True
        Else
            gvListaArea.DataSource = dsEstudioAreas
            gvListaArea.DataBind()
            gvListaArea.Visible = True
            lblNoArea.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Pre-checks each area that already has a study-area id, so the checkbox reflects what was
    ''' saved before.
    ''' </summary>
    Protected Sub gvListaArea_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaArea.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim chkArea As CheckBox = _
                e.Row.FindControl("chkArea")
            Dim lblIdArea As Label = _
                e.Row.FindControl("lblIdEstudioArea")

            ' The label holds the study-area id as text; "0" leaves the box unchecked, any other
            ' value (for example "12") checks it.
            If lblIdArea.Text <> "0" Then
                chkArea.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored process fields into the eight text boxes, turning null columns into empty
    ''' text.
    ''' </summary>
    Protected Sub CargarProceso(ByVal idProceso As Integer)

        Dim servicio As InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim dataSetProceso As LogicaNegocio.DsProceso

        '-- Obtención de servicios
        servicio = CType(localizadorServicios.ObtenerServicio( _
            localizadorServicios.SistemaGestionRiesgosEtapaUno),  _
            InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        'Consulta de informacion del proceso
        dataSetProceso = servicio.CargarProceso(idProceso)


        ' Typed DataSet properties throw when read on a null column, so each field is tested with
        ' its Is...Null method before reading; every pair below follows the same pattern.
        If dataSetProceso.TblProceso(0).IsrequerimientoClienteNull Then
            txtRequisitoCliente.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsrequerimientoClienteNull Then
            txtRequisitoCliente.Text = dataSetProceso.TblProceso(0).requerimientoCliente
        End If


        If dataSetProceso.TblProceso(0).IsrequerimientoLegalNull Then
            txtRequisitoLegal.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsrequerimientoLegalNull Then
            txtRequisitoLegal.Text = dataSetProceso.TblProceso(0).requerimientoLegal
        End If


        If dataSetProceso.TblProceso(0).IsrequerimientoEmpresaNull Then
            txtRequisitoEmpresa.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsrequerimientoEmpresaNull Then
            txtRequisitoEmpresa.Text = dataSetProceso.TblProceso(0).requerimientoEmpresa
        End If


        If dataSetProceso.TblProceso(0).IsindicadorNull Then
            txtIndicador.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsindicadorNull Then
            txtIndicador.Text = dataSetProceso.TblProceso(0).indicador
        End If


        If dataSetProceso.TblProceso(0).IsrecursoNull Then
            txtRecurso.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsrecursoNull Then
            txtRecurso.Text = dataSetProceso.TblProceso(0).recurso
        End If


        If dataSetProceso.TblProceso(0).IsmetodoSeguimientoNull Then
            txtMetodoS.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsmetodoSeguimientoNull Then
            txtMetodoS.Text = dataSetProceso.TblProceso(0).metodoSeguimiento
        End If


        If dataSetProceso.TblProceso(0).IsprocesoApoyoNull Then
            txtProcesoS.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsprocesoApoyoNull Then
            txtProcesoS.Text = dataSetProceso.TblProceso(0).procesoApoyo
        End If


        If dataSetProceso.TblProceso(0).IsdocumentacionEstudioNull Then
            txtDocumentacion.Text = ""
        End If
        If Not dataSetProceso.TblProceso(0).IsdocumentacionEstudioNull Then
            txtDocumentacion.Text = dataSetProceso.TblProceso(0).documentacionEstudio
        End If

    End Sub

    ''' <summary>
    ''' The save only runs when all custom validators on the page passed, so an over-long text
    ''' blocks the whole save.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Modifiación variante Validator
        If Page.IsValid Then
            GuardarCaracterizacion()
        End If

    End Sub

    ''' <summary>
    ''' Builds a one-row process DataSet from the text boxes and a DataSet of study-area links from
    ''' the grid, then sends both to the service in one call.
    ''' </summary>
    Protected Sub GuardarCaracterizacion()

        '*******************************************************************
        ' La Caracterizacion del proceso esta en la plantilla de ajustado
        '*******************************************************************

        '******************************************
        ' Creación Proceso
        '******************************************
        Dim dsProceso As New LogicaNegocio.DsProceso
        ' The DataSet is new, so the row added here is always TblProceso(0), which the following
        ' lines fill.
        dsProceso.TblProceso.AddTblProcesoRow(dsProceso.TblProceso.NewTblProcesoRow)
        ' The process and study ids come from the hidden labels set on first load, not from the
        ' query string.
        dsProceso.TblProceso(0).idProceso = CInt(lblIdProceso.Text)
        dsProceso.TblProceso(0).idEstudio = CInt(lblIdEstudio.Text)
        ' Text box values are stored as they are, so an empty box is saved as an empty string
        ' rather than a null column.
        dsProceso.TblProceso(0).requerimientoCliente = txtRequisitoCliente.Text
        dsProceso.TblProceso(0).requerimientoLegal = txtRequisitoLegal.Text
        dsProceso.TblProceso(0).requerimientoEmpresa = txtRequisitoEmpresa.Text
        dsProceso.TblProceso(0).indicador = txtIndicador.Text
        dsProceso.TblProceso(0).recurso = txtRecurso.Text
        dsProceso.TblProceso(0).metodoSeguimiento = txtMetodoS.Text
        dsProceso.TblProceso(0).procesoApoyo = txtProcesoS.Text
        dsProceso.TblProceso(0).documentacionEstudio = txtDocumentacion.Text

        '******************************************
        ' Creación del estudioArea
        '******************************************
        Dim dsEstudioAreas As New LogicaNegocio.DsEstudioArea
        Dim cont2 As Integer = 0
        ' Each study-area row is stamped with the session user's id.
        Dim idu As Integer = CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario

        For Each row As GridViewRow In gvListaArea.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim chkAreaG As CheckBox = _
                    row.FindControl("chkArea")
                Dim lblIdAreaG As Label = _
                    row.FindControl("lblIdEstudioArea")
                Dim idArea As Integer

                ' A row is sent if it is checked now or already had a link, so unchecked links
                ' reach the service with seleccionado False. Example: A checked with id 0, B
                ' unchecked with id 0 and C unchecked with id 12 give two rows: A (0, True) and C
                ' (12, False); B is skipped.
                If chkAreaG.Checked = True Or lblIdAreaG.Text <> "0" Then
                    ' Rows are only added inside this branch, so cont2 always indexes the row just
                    ' added.
                    dsEstudioAreas.TblEstudioArea.AddTblEstudioAreaRow(dsEstudioAreas.TblEstudioArea.NewTblEstudioAreaRow)
                    If lblIdAreaG.Text <> "0" Then
                        ' An existing link keeps its id; a new one gets 0.
                        dsEstudioAreas.TblEstudioArea(cont2).idEstudioArea = CInt(lblIdAreaG.Text)
                    Else
                        dsEstudioAreas.TblEstudioArea(cont2).idEstudioArea = 0
                    End If
                    ' The area id is read from the grid's second column text, which must be a
                    ' plain integer or CInt throws.
                    idArea = CInt(row.Cells(1).Text)
                    dsEstudioAreas.TblEstudioArea(cont2).idArea = idArea
                    ' The idEstudio field here was restored from lblIdEstudio in Page_Load on this
                    ' postback.
                    dsEstudioAreas.TblEstudioArea(cont2).idEstudio = idEstudio
                    dsEstudioAreas.TblEstudioArea(cont2).seleccionado = chkAreaG.Checked
                    dsEstudioAreas.TblEstudioArea(cont2).idUsuario = idu
                    cont2 = cont2 + 1
                End If
            End If
        Next

        '******************************************
        ' crear el servicio CaracterizacionB
        '******************************************
        Dim servicioEtapaUno As InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioEtapaUno = CType( _
        LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), _
        InterfazLogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        '******************************************
        ' llamada al metodo
        '******************************************
        Try
            ' After a successful save, the save and cancel buttons are hidden and modify and back
            ' are shown, so the same form cannot be submitted twice from this view.
            servicioEtapaUno.GuardarCaracterizacionProcesoB(dsProceso, dsEstudioAreas)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnGuardar.Visible = False
            btnModificar.Visible = True
            btnCancelar.Visible = False
            btnVolver.Visible = True

        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            ' After a failure the save button stays available so the user can correct the text and
            ' retry.
            btnModificar.Visible = False
        End Try

    End Sub

    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' The target URL is whatever was stored under "paginaVolver" in the session.
        Response.Redirect(Session("paginaVolver"))
    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' Built from the request's query-string values, which a postback keeps because the form
        ' posts back to the same URL.
        Response.Redirect("EstablecerMarcoReferencia.aspx?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

    End Sub

    Protected Sub btnArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnArea.Click
        ' Uses the id fields restored in Page_Load, with Caracter=Proceso added to the query
        ' string.
        Response.Redirect("~/Configuracion/ListarAreasOrganizacionales.aspx?IdEstudio=" & idEstudio & "&IdEmpresa=" & idEmpresa & "&Caracter=Proceso" & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Reloads this page with a fresh GET, so Page_Load runs its first-load branch and rereads the
    ''' saved data from the service.
    ''' </summary>
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Response.Redirect("audCaracterizacionProcesoB.aspx" & "?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Each validator passes the entered length and the text box's MaxLength to
    ''' WebCambios.NumeroCaracteresEsValido, then sets its message to the maximum-character text
    ''' formatted with that MaxLength.
    ''' </summary>
    Protected Sub cvRequisitoCliente_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRequisitoCliente.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRequisitoCliente.MaxLength)
        cvRequisitoCliente.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRequisitoCliente.MaxLength)
    End Sub
    Protected Sub cvRequisitoEmpresa_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRequisitoEmpresa.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRequisitoEmpresa.MaxLength)
        cvRequisitoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRequisitoEmpresa.MaxLength)
    End Sub

    Protected Sub cvRequisitoLegal_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRequisitoLegal.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRequisitoLegal.MaxLength)
        cvRequisitoLegal.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRequisitoLegal.MaxLength)
    End Sub

    Protected Sub cvIndicador_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvIndicador.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtIndicador.MaxLength)
        cvIndicador.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtIndicador.MaxLength)
    End Sub

    Protected Sub cvRecurso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRecurso.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRecurso.MaxLength)
        cvRecurso.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRecurso.MaxLength)
    End Sub

    Protected Sub cvMetodoS_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvMetodoS.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtMetodoS.MaxLength)
        cvMetodoS.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtMetodoS.MaxLength)
    End Sub
    Protected Sub cvProcesoS_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvProcesoS.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtProcesoS.MaxLength)

    End Sub
    Protected Sub cvDocumentacion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDocumentacion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDocumentacion.MaxLength)
        cvDocumentacion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDocumentacion.MaxLength)
    End Sub

    ''' <summary>
    ''' Goes to the A page of the same characterization, carrying the company, study, id and user
    ''' values.
    ''' </summary>
    Protected Sub lnkAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkAnterior.Click
        Response.Redirect("audCaracterizacionProcesoA.aspx" & "?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub


End Class
