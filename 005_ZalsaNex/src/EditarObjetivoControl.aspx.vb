Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class EditarObjetivoControl
    Inherits BasePage

    ''' <summary>
    ''' Holds the company, objective and scenario ids for the current request only. Page_Load
    ''' refills them on every request, postbacks included, from the hidden labels, which is how the
    ''' click handlers below get them.
    ''' </summary>
    Dim idEmpresa As Int32
    Dim idObjetivo As Int32
    Dim idEstudioEscenario As Int32

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' These buttons start hidden on every request. Only a successful save in AgregarObjetivo
        ' shows them again, so they appear just in the response to that save.
        Me.btnAdicionarOtroObjetivo.Visible = False
        Me.ucErroresLN.Visible = False
        Me.btnModificar.Visible = False
        ' Runs on the first request only. cargarModelos must run before CargarObjetivo so the
        ' model list is already filled when the stored model is selected.
        If Not IsPostBack Then
            'Cargar los Modelos
            cargarModelos()
            ' Request.Params and Request(...) both search the query string, form, cookies and
            ' server variables. The string is converted to Integer implicitly, so a non-numeric
            ' IdEmpresa throws here.
            If Not IsNothing(Request.Params("IdEmpresa")) Then
                'Cargar nombre de Empresa
                CargarNombreEmpresa(Request("IdEmpresa"))
            End If

            If Not IsNothing(Request.Params("IdObjetivo")) Then
                'Cargar Objetivo
                CargarObjetivo(Request.Params("IdObjetivo"))
            End If

            'Cargar Tabla de estudio escenario
            If Not (IsNothing(Request.Params("IdEstudioEscenario"))) Then
                ' This value does not last: the label copy set below is read back into the field
                ' at the end of Page_Load.
                Me.idEstudioEscenario = Request.Params("IdEstudioEscenario")
            End If

            ' The raw request values are copied into labels. From here on the page reads the ids
            ' from these labels rather than from the request.
            Me.lblIdObjetivo.Text = Request.Params("IdObjetivo")
            Me.lblIdEmpresa.Text = Request("IdEmpresa")
            Me.lblIdEstudioEscenario.Text = Request.Params("IdEstudioEscenario")


            ''Cargar el menu
            Dim Encabezado As EncabezadoAudap
            ' CType throws if the master page is of any other type.
            Encabezado = CType(Me.Master, EncabezadoAudap)
            ' Builds the query string for menu and path links. For example, idEmpresa=5,
            ' idEstudio=2 and idUsuario=9 give "?idEmpresa=5&idEstudio=2&idUsuario=9". A missing
            ' value becomes empty, because concatenating Nothing adds nothing.
            Dim url = "?" + "idEmpresa" + "=" + Me.lblIdEmpresa.Text + "&" + "idEstudio" + "=" + Request("idEstudio") + "&" + "idUsuario" + "=" + Request("idUsuario")
            ' When mod is absent or empty, the first menu and path are used. Any non-empty mod
            ' selects the other menu, passes idEstudio to it and hides the code field.
            If String.IsNullOrEmpty(Request("mod")) Then
                Encabezado.CargarMenu("0403", 8, url, 0, Request("idEmpresa"))

                'Cargar la ruta de la página
                Encabezado.RutaPagina("0403020205", url)
            Else

                'Se omiten los dos campos siguientes con el fin de ocultar este módulo a la empresa
                lblCodigo.Visible = False
                txtCodigo.Visible = False

                'Cargar el menu
                Encabezado.CargarMenu("0404", 6, url, Request("idEstudio"), Me.lblIdEmpresa.Text)

                'Cargar la ruta de la página
                Encabezado.RutaPagina("04040405", url)

            End If
            Permisos()
        End If

        ' The labels are converted to Int32 implicitly. Empty labels leave the field at 0.
        If Me.lblIdObjetivo.Text <> "" Then
            Me.idObjetivo = Me.lblIdObjetivo.Text
        End If
        If Me.lblIdEmpresa.Text <> "" Then
            Me.idEmpresa = Me.lblIdEmpresa.Text

        End If

        If Me.lblIdEstudioEscenario.Text <> "" Then
            Me.idEstudioEscenario = Me.lblIdEstudioEscenario.Text
        End If
    End Sub

    ''' <summary>
    ''' Realiza el manejo de permisos de las diferentes opciones y menús del punto.
    ''' </summary>
    ''' <remarks>
    ''' Línea de Vida: Control de Vulnerabilidades - Manejo de Permisos
    ''' </remarks>
    Private Sub Permisos()

        ' Looks up the user's profile for this company from the session user. Taking
        ' Tables(0).Rows(0) throws if the lookup returns no rows.
        Dim daoUsuario As New DaoUsuario()
        Dim dspermisos As DataSet
        Dim sesionActual As Sesion = Session(WebCambios.DATOS_SESION)
        dspermisos = daoUsuario.PerfilUsuario(sesionActual.IdUsuario, CInt(Me.lblIdEmpresa.Text), 0)
        ' Perfil is an Object, so the comparisons below are late-bound against the enum values and
        ' the literals.
        Dim Perfil As Object = dspermisos.Tables(0).Rows(0)("idPerfil")

        'Perfil Lectura 
        If Perfil = Sesion.perfilEnum.Lider_del_equipo OrElse Perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse Perfil = 6 OrElse Perfil = 17 Then
            btnAceptar.Enabled = False
            btnAdicionarOtroObjetivo.Enabled = False
            btnModificar.Enabled = False

        ElseIf Perfil = Sesion.perfilEnum.Consultor Then
            'Perfil Editar. Se anula porque puede ser usado desde control de vulnerabilidades y vida
            btnAceptar.Enabled = Not String.IsNullOrEmpty(Request("mod"))
            btnModificar.Enabled = Not String.IsNullOrEmpty(Request("mod"))
            btnAdicionarOtroObjetivo.Enabled = Not String.IsNullOrEmpty(Request("mod"))
        End If

    End Sub

    ''' <summary>
    ''' Permite cargar el nombre de la empresa
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim ICe As IConfiguracionEmpresa
        ' Gets the company service from the service locator. The name shown is read from the first
        ' row of the result, which throws when no company matches.
        ICe = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa
        DsEmpresa = ICe.CargarEmpresa(IdEmpresa)
        Me.lblNombreE.Text = DsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Permite cargar el DropDownList de los modelos
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Protected Sub cargarModelos()
        ' l cargar la base de datos los modelos
        Dim ICo As IConfiguracionElementoSGR
        Dim dsModelos As DsModelo
        ' The models are bound with their description as text and their id as value.
        ' AgregarObjetivo saves this value as idModelo.
        ICo = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        dsModelos = ICo.ConsultarModelos
        Me.drpModelo.DataSource = dsModelos
        Me.drpModelo.DataTextField = dsModelos.TblModelo.descripcionModeloColumn.ColumnName
        Me.drpModelo.DataValueField = dsModelos.TblModelo.idModeloColumn.ColumnName
        Me.drpModelo.DataBind()
        ' Called after DataBind, so the binding does not replace whatever this adds to the list.
        WebCambios.adicionaVacioADropDown(Me.drpModelo)
    End Sub


    ''' <summary>
    ''' Permite cargar el objetivo de control para un posible editar
    ''' </summary>
    ''' <param name="IdObjetivo"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub CargarObjetivo(ByVal IdObjetivo As Int32)
        Dim ICo As IConfiguracionElementoSGR
        Dim dsObjC As DsObjetivoControl

        ICo = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        ' Only the first row of the result is read below.
        dsObjC = ICo.BuscarObjetivoControlPorIdentificador(IdObjetivo)

        ' Ownership check: if the objective belongs to a company other than the IdEmpresa in the
        ' request, the user is redirected. Response.Redirect(url) ends the response, so the fields
        ' below are not filled.
        If dsObjC.TblObjetivoControl.Item(0).idEmpresa <> CInt(Request("IdEmpresa")) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        Me.txtObjetivo.Text = dsObjC.TblObjetivoControl.Item(0).descripcionObjetivo

        ' The typed row throws when a null column is read. Each Is...Null check therefore guards
        ' the matching read, and null text columns become empty strings.
        If dsObjC.TblObjetivoControl.Item(0).IsdetalleObjetivoNull Then
            Me.txtDetalleObjetivo.Text = ""
        End If

        If Not dsObjC.TblObjetivoControl.Item(0).IsdetalleObjetivoNull Then
            Me.txtDetalleObjetivo.Text = dsObjC.TblObjetivoControl.Item(0).detalleObjetivo
        End If

        If dsObjC.TblObjetivoControl.Item(0).IscodigoNull Then
            Me.txtCodigo.Text = ""
        End If

        If Not dsObjC.TblObjetivoControl.Item(0).IscodigoNull Then
            Me.txtCodigo.Text = dsObjC.TblObjetivoControl.Item(0).codigo
        End If

        ' A null model leaves the list on its current selection.
        If Not dsObjC.TblObjetivoControl.Item(0).IsidModeloNull Then
            Me.drpModelo.SelectedValue = CStr(dsObjC.TblObjetivoControl.Item(0).idModelo)
        End If
    End Sub

    ''' <summary>
    ''' Controla el evento click del boton aceptar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        ' IsValid reflects the server validators below, which run before this click handler.
        If (Page.IsValid) Then
            AgregarObjetivo()
        End If
    End Sub

    ''' <summary>
    ''' Permite registrar el objetivo
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub AgregarObjetivo()
        Dim ICo As IConfiguracionElementoSGR
        Dim dsOC As DsObjetivoControl
        Dim sesionActual As Sesion = Session(WebCambios.DATOS_SESION)

        Dim idusuario As Int32 = sesionActual.IdUsuario

        ' Builds a one-row dataset that carries the form values to the service.
        dsOC = New DsObjetivoControl
        dsOC.TblObjetivoControl.AddTblObjetivoControlRow(dsOC.TblObjetivoControl.NewTblObjetivoControlRow)

        'identificador del registro
        If Me.lblIdObjetivo.Text <> "" Then
            dsOC.TblObjetivoControl.Item(0).idObjetivo = Me.lblIdObjetivo.Text
        Else
            ' An empty label means the page has no objective id, so 0 is sent.
            dsOC.TblObjetivoControl.Item(0).idObjetivo = 0
        End If
        dsOC.TblObjetivoControl.Item(0).idEmpresa = Me.lblIdEmpresa.Text
        dsOC.TblObjetivoControl.Item(0).descripcionObjetivo = Me.txtObjetivo.Text
        dsOC.TblObjetivoControl.Item(0).detalleObjetivo = Me.txtDetalleObjetivo.Text
        dsOC.TblObjetivoControl.Item(0).codigo = Me.txtCodigo.Text
        dsOC.TblObjetivoControl.Item(0).idUsuario = idusuario
        ' An empty selection is saved as model 0.
        If Me.drpModelo.SelectedValue <> "" Then
            dsOC.TblObjetivoControl.Item(0).idModelo = Me.drpModelo.SelectedValue
        Else
            dsOC.TblObjetivoControl.Item(0).idModelo = 0
        End If
        ICo = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Try
            ' Adds audit data to the dataset before it is saved.
            WebCambios.LlenarDatosAuditoria(dsOC)
            ' The id returned by the service is stored in the label. Modificar then reopens this
            ' record, and later postbacks carry its id.
            Me.lblIdObjetivo.Text = ICo.GuardarObjetivoControl(dsOC)
            Me.lblExito.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblExito"), System.String))
            Me.lblExito.Visible = True
            ' After a successful save, Aceptar is swapped for the add-another and modify buttons.
            Me.btnAdicionarOtroObjetivo.Visible = True
            Me.btnAceptar.Visible = False
            Me.btnModificar.Visible = True
        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Valida la longitud del detalle del objetivo
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks>
    ''' </remarks>
    Protected Sub cvDetalleObjetivo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleObjetivo.ServerValidate
        Dim longitud_texto = args.Value.Length
        ' Example: with MaxLength 500, a 501-character detail is invalid, and the message is
        ' formatted with 500.
        If longitud_texto > Me.txtDetalleObjetivo.MaxLength Then
            args.IsValid = False
            Me.cvDetalleObjetivo.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), System.String), Me.txtDetalleObjetivo.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    ''' <summary>
    ''' Controla el evento click del boton adicionarotro objetivo que re direcciona a la misma pagina
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Protected Sub btnAdicionarOtroObjetivo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtroObjetivo.Click
        Dim OrigenModificacion As String = ""

        ' The mod parameter is carried into the new URL, so the reloaded page keeps the same menu
        ' and permission branch.
        If Not String.IsNullOrEmpty(Request("mod")) Then
            OrigenModificacion = "&mod=" + Request("mod")
        End If

        If Me.lblIdEstudioEscenario.Text <> "" Then
            Response.Redirect("EditarObjetivoControl.aspx?IdEmpresa=" + CStr(Me.idEmpresa) + "&IdEstudioEscenario=" + Me.lblIdEstudioEscenario.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + OrigenModificacion)
        End If
        ' idEmpresa here is the value Page_Load read back from lblIdEmpresa on this postback.
        Response.Redirect("EditarObjetivoControl.aspx?IdEmpresa=" + CStr(Me.idEmpresa) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + OrigenModificacion)
    End Sub

    ''' <summary>
    ''' Controla el evento click del boton modificar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModificar.Click
        Dim OrigenModificacion As String = ""

        ' mod is preserved exactly as in btnAdicionarOtroObjetivo_Click.
        If Not String.IsNullOrEmpty(Request("mod")) Then
            OrigenModificacion = "&mod=" + Request("mod")
        End If

        If Me.lblIdEstudioEscenario.Text <> "" Then
            ' Like add-another, but it passes the saved IdObjetivo, so the page reloads with that
            ' record in edit mode and runs the ownership check again.
            Response.Redirect("EditarObjetivoControl.aspx?IdEmpresa=" + CStr(Me.idEmpresa) + "&IdEstudioEscenario=" + Me.lblIdEstudioEscenario.Text + "&IdObjetivo=" + Me.lblIdObjetivo.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + OrigenModificacion)
        End If
        Response.Redirect("EditarObjetivoControl.aspx?IdEmpresa=" + CStr(Me.idEmpresa) + "&IdObjetivo=" + Me.lblIdObjetivo.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + OrigenModificacion)
    End Sub


    ''' <summary>
    ''' Permite validar la longitud del texto
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        ' The length rule is delegated to WebCambios. The message text is set every time, but the
        ' validator displays it only when validation fails.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), System.String), Me.txtCodigo.MaxLength)
    End Sub
    Protected Sub cvObjetivo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvObjetivo.ServerValidate
        ' Applies the same length rule to the objective description, using that text box's
        ' MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtObjetivo.MaxLength)
        cvObjetivo.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), System.String), Me.txtObjetivo.MaxLength)
    End Sub
End Class
