Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports System.Web
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Edit page for a company that belongs to an audit plan. It loads the company's data into the
''' form, validates the input and saves it through audDaoEmpresa. On a successful save it returns to
''' the company list of the auditing company.
''' </summary>
Public Class audEditarEmpresa
    Inherits BasePage


    ''' <summary>
    ''' Instance fields are lost between requests, so Page_Load rebuilds both values on every
    ''' request from the hidden labels lblIdEmpresa and lblIdEmpresaAuditora.
    ''' </summary>
    Private idEmpresa, idEmpresaAuditora As Integer

#Region "Eventos"

    ''' <summary>
    ''' carga inicial de la pagina
    ''' inicializa los valores por defecto de los controles
    ''' </summary>
    ''' <param name="sender">Nombre del control que provoca el evento</param>
    ''' <param name="e">Valor provisto por el control al activar el evento</param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Feedback and contact controls are reset on every request, postbacks included; later
        ' branches show them again only when they apply.
        lblExito.Visible = False
        ucErroresLN.Visible = False
        lblContacto.Visible = False
        txtContacto.Visible = False
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strUrl As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            ' CInt raises an InvalidCastException if PeriodoFiscal or IdEmpresa in the query
            ' string is not numeric.
            encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, strUrl, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina("0402010101", strUrl)
            ' The lists must be filled before CargarEmpresa, because it assigns SelectedValue, and
            ' that value is matched against the items already in each list.
            CargarCombos()
            ' A non-empty lblAuditora marks the edited company as an auditing company;
            ' CargarEmpresa and AgregarEmpresa test it, so it has to be set before CargarEmpresa
            ' runs.
            If Not IsNothing(Request.Item("Auditora")) Then
                lblAuditora.Text = HttpUtility.HtmlEncode(Request.Item("Auditora"))
                lblContacto.Visible = False
                txtContacto.Visible = False
            End If
            If Not IsNothing(Request.Item("IdEmpresaporAuditar")) Then
                ' IdEmpresaporAuditar is the company being edited; its id is kept in lblIdEmpresa
                ' so that later postbacks can recover it.
                CargarEmpresa(CInt(Request.Item("IdEmpresaporAuditar")))
                lblIdEmpresa.Text = Request.Item("IdEmpresaporAuditar")
                idEmpresa = CInt(lblIdEmpresa.Text)
            End If
            ' IdEmpresa is the auditing company; its id is kept in lblIdEmpresaAuditora and sent
            ' back with the save and the redirect.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresaAuditora.Text = Request.Item("IdEmpresa")
                idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
                lblContacto.Visible = True
                txtContacto.Visible = True
                ' The returned text is the auditing company's idMetodo, not its name;
                ' AgregarEmpresa later copies it into the saved row.
                lblIdMetodo.Text = CargarNombreEmpresa(idEmpresaAuditora)
                CargarNombreEmpresaTrabajo(CInt(Request.Item("idEmpresa")))
            End If
        End If
        ' Restores the ids on every request; for example, lblIdEmpresa "15" gives idEmpresa = 15
        ' on a postback.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEmpresaAuditora.Text <> "" Then
            idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If
        ' Runs on every load, so the Aceptar button is disabled again on each postback when it
        ' applies.
        ValidarPermisosSoloLectura()
    End Sub

    ''' <summary>
    ''' Looks up the current user's profile for the company in the query string and the plan state
    ''' for the fiscal period. It redirects when there is no profile and makes the form read-only
    ''' for the listed profiles or for a finished plan.
    ''' </summary>
    Sub ValidarPermisosSoloLectura()
        Dim DaoUsuarios As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim consultandoUser As DataSet
        ' The user id comes from the Sesion object stored in the session under
        ' WebCambios.DATOS_SESION.
        consultandoUser = DaoUsuarios.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        Dim DaoEstadosPlan As New audDaoEstadosPlaneacion
        Dim PlanificacionTerminada As DataSet
        PlanificacionTerminada = DaoEstadosPlan.ConsultarEstadoDeplanExternas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        If consultandoUser.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with a single argument ends the response, so the Rows(0) reads
            ' below are not reached when the profile table is empty.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row is checked; VB's Or evaluates all three comparisons.
        If consultandoUser.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or consultandoUser.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or consultandoUser.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnAceptar.Enabled = False
        End If
        'Teniendo en cuenta el estado de terminada 
        If PlanificacionTerminada.Tables(0).Rows.Count > 0 Then
            ' The comparison against both 1 and True lets the terminado column hold either a
            ' numeric or a boolean value.
            If PlanificacionTerminada.Tables(0).Rows(0)("terminado") = 1 Or PlanificacionTerminada.Tables(0).Rows(0)("terminado") = True Then
                btnAceptar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Se encarga de cargar en el control Label (lblNombreEmpresaa)
    ''' el nombre de la empresa de trabajo.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarNombreEmpresaTrabajo(ByVal idEmpresaConsulta As Integer)
        Dim servicio As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)

        Dim dsNombreEmpresa As DsEmpresa

        dsNombreEmpresa = servicio.CargarEmpresa(idEmpresaConsulta)
        ' Reads the first row, so an id with no matching company raises an exception here.
        lblNombreEmpresaa.Text = dsNombreEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Declared without a return type, so the function returns Object. It also writes idMetodo into
    ''' lblIdMetodo itself; for example, idMetodo 3 gives "3".
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresaConsulta As Integer)
        Dim servicio As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)

        Dim dsDatosEmpresa As DsEmpresa

        dsDatosEmpresa = servicio.CargarEmpresa(idEmpresaConsulta)
        lblIdMetodo.Text = CInt(dsDatosEmpresa.TblEmpresa(0).idMetodo)
        Return lblIdMetodo.Text
    End Function

    ''' <summary>
    ''' Copies the company row into the form. Each nullable typed column is tested with its
    ''' Is...Null method first, because reading a null column of a typed DataSet throws.
    ''' </summary>
    Private Sub CargarEmpresa(ByVal idEmpresaConsulta As Integer)

        Dim servicio As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)

        Dim dsDatosEmpresa As DsEmpresa

        dsDatosEmpresa = servicio.CargarEmpresa(idEmpresaConsulta)
        txtNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa

        If dsDatosEmpresa.TblEmpresa(0).IsdescripcionEmpresaNull = True Then
            txtDescripcionEmpresa.Text = ""
        End If
        If dsDatosEmpresa.TblEmpresa(0).IsdescripcionEmpresaNull = False Then
            txtDescripcionEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).descripcionEmpresa
        End If

        ' Overwritten right after by the request value in Page_Load.
        lblIdEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).idEmpresa

        ' A missing constitution date is stored as the sentinel date from ObtenerFechaNula rather
        ' than as DBNull; in that case the text box keeps its current text.
        If dsDatosEmpresa.TblEmpresa(0).fechaConstitucion <> WebCambios.ObtenerFechaNula() Then
            txtFechaC.Text = WebCambios.ObtenerFechaComoCadenaSinHora(dsDatosEmpresa.TblEmpresa(0).fechaConstitucion)
        End If

        If dsDatosEmpresa.TblEmpresa(0).IsdireccionPrincipalNull = True Then
            txtDireccion.Text = ""
        End If
        If dsDatosEmpresa.TblEmpresa(0).IsdireccionPrincipalNull = False Then
            txtDireccion.Text = dsDatosEmpresa.TblEmpresa(0).direccionPrincipal
        End If

        If dsDatosEmpresa.TblEmpresa(0).IstelefonoNull = True Then
            txtTelefono.Text = ""
        End If
        If dsDatosEmpresa.TblEmpresa(0).IstelefonoNull = False Then
            txtTelefono.Text = dsDatosEmpresa.TblEmpresa(0).telefono
        End If

        If dsDatosEmpresa.TblEmpresa(0).IscodigoNull = True Then
            txtCodigo.Text = ""
        End If
        If dsDatosEmpresa.TblEmpresa(0).IscodigoNull = False Then
            txtCodigo.Text = dsDatosEmpresa.TblEmpresa(0).codigo
        End If

        ' Setting an empty SelectedValue relies on the list holding an item with an empty value,
        ' which CargarCombos adds after binding.
        If dsDatosEmpresa.TblEmpresa(0).IsidTipoEmpresaNull = False Then
            drpTipoE.SelectedValue = dsDatosEmpresa.TblEmpresa(0).idTipoEmpresa
        Else
            drpTipoE.SelectedValue = ""
        End If

        If dsDatosEmpresa.TblEmpresa(0).IsidSectorNull = False Then
            drpSectorE.SelectedValue = dsDatosEmpresa.TblEmpresa(0).idSector
        Else
            drpSectorE.SelectedValue = ""
        End If

        ' The contact is loaded and shown only when the company is not an auditing company.
        If lblAuditora.Text <> "" Then
        Else
            If dsDatosEmpresa.TblEmpresa(0).IscontactoNull = True Then
                txtContacto.Text = ""
            Else
                txtContacto.Text = dsDatosEmpresa.TblEmpresa(0).contacto
            End If

            lblContacto.Visible = True
            txtContacto.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Carga las dos listas desplegables con los tipos y sectores 
    ''' economicos que se encuentran en la base de datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarCombos()

        Dim servicio As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)

        ' Binds the type and sector lists from the configuration service.
        Dim dsTipos As DsTipoEmpresa = servicio.ConsultarTipoEmpresa()
        Dim dsSectores As DsSectorEconomico = servicio.ConsultarSectorEconomico()
        Dim dsMetodo As DsMetodoEvaluacion = servicio.ObtenerMetodo()

        'llenando combo de tipo
        drpTipoE.DataSource = dsTipos
        drpTipoE.DataTextField = dsTipos.TblTipoEmpresa.nombreTipoEmpresaColumn.ColumnName
        drpTipoE.DataValueField = dsTipos.TblTipoEmpresa.idTipoEmpresaColumn.ColumnName
        drpTipoE.DataBind()
        ' The blank entry is added after DataBind, since binding replaces the list's items.
        WebCambios.adicionaVacioADropDown(drpTipoE)

        'llenando combo de sector
        drpSectorE.DataSource = dsSectores
        drpSectorE.DataTextField = dsSectores.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectorE.DataValueField = dsSectores.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectorE.DataBind()
        WebCambios.adicionaVacioADropDown(drpSectorE)

    End Sub

    ''' <summary>
    ''' Metodo ejecutado al dar click en el boton Aceptar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' When any validator fails, only the date-format label is shown, whichever validator
        ' failed.
        If Page.IsValid Then
            AgregarEmpresa()
        Else
            lblFormatoFecha.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-row DsEmpresa from the form and rejects a repeated company name. Otherwise it
    ''' saves the row and redirects to the company list.
    ''' </summary>
    Private Sub AgregarEmpresa()

        Dim dsDatosEmpresa As New DsEmpresa

        ' The new row must be added first so that TblEmpresa(0) exists for the assignments below.
        dsDatosEmpresa.TblEmpresa.AddTblEmpresaRow(dsDatosEmpresa.TblEmpresa.NewTblEmpresaRow)

        ' A blank selection is saved as 0.
        If drpTipoE.SelectedValue <> "" Then
            dsDatosEmpresa.TblEmpresa(0).idTipoEmpresa = Convert.ToInt32(drpTipoE.SelectedValue)
        Else
            dsDatosEmpresa.TblEmpresa(0).idTipoEmpresa = 0
        End If

        If drpSectorE.SelectedValue <> "" Then
            dsDatosEmpresa.TblEmpresa(0).idSector = Convert.ToInt32(drpSectorE.SelectedValue)
        Else
            dsDatosEmpresa.TblEmpresa(0).idSector = 0
        End If

        If lblAuditora.Text <> "" Then
        Else
            ' CInt of an empty lblIdMetodo raises an exception, so this branch expects IdEmpresa
            ' to have been present on the first load.
            dsDatosEmpresa.TblEmpresa(0).idMetodo = CInt(lblIdMetodo.Text)
        End If

        If lblIdEmpresa.Text <> "" Then
            dsDatosEmpresa.TblEmpresa(0).idEmpresa = CInt(lblIdEmpresa.Text)
        Else
            dsDatosEmpresa.TblEmpresa(0).idEmpresa = 0
        End If

        If lblAuditora.Text <> "" Then
            dsDatosEmpresa.TblEmpresa(0).idEmpresaAuditora = 0
        Else
            ' Non-auditing companies record the auditing company they belong to; an auditing
            ' company gets 0.
            dsDatosEmpresa.TblEmpresa(0).idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If

        dsDatosEmpresa.TblEmpresa(0).nombreEmpresa = txtNombreEmpresa.Text
        dsDatosEmpresa.TblEmpresa(0).descripcionEmpresa = txtDescripcionEmpresa.Text
        ' An empty date is saved as the same sentinel date that CargarEmpresa treats as no date.
        If txtFechaC.Text <> "" Then
            dsDatosEmpresa.TblEmpresa(0).fechaConstitucion = WebCambios.ObtenerCadenaComoFechaSinHora(txtFechaC.Text)
        Else
            dsDatosEmpresa.TblEmpresa(0).fechaConstitucion = WebCambios.ObtenerFechaNula()
        End If
        dsDatosEmpresa.TblEmpresa(0).direccionPrincipal = txtDireccion.Text
        dsDatosEmpresa.TblEmpresa(0).telefono = txtTelefono.Text
        dsDatosEmpresa.TblEmpresa(0).codigo = txtCodigo.Text

        If lblAuditora.Text <> "" Then
            dsDatosEmpresa.TblEmpresa(0).contacto = ""
        Else
            dsDatosEmpresa.TblEmpresa(0).contacto = txtContacto.Text
        End If

        ' pertenecePlan is True in both branches; only the auditora flag differs.
        If lblAuditora.Text <> "" Then
            dsDatosEmpresa.TblEmpresa(0).auditora = True
            dsDatosEmpresa.TblEmpresa(0).pertenecePlan = True
        Else
            dsDatosEmpresa.TblEmpresa(0).auditora = False
            dsDatosEmpresa.TblEmpresa(0).pertenecePlan = True
        End If

        Dim guardarEmpresa As audDaoEmpresa
        Dim dsTablaExiste As DsEmpresa

        Try

            guardarEmpresa = New audDaoEmpresa

            ' When editing, the name check also receives the edited company's id from the query
            ' string. For example, editing company 7 named "X" calls
            ' ConsultarNombreEmpresaporNombreyId("X", 7).
            If dsDatosEmpresa.TblEmpresa(0).idEmpresa > 0 Then
                dsTablaExiste = guardarEmpresa.ConsultarNombreEmpresaporNombreyId(txtNombreEmpresa.Text, CInt(Request.Item("IdEmpresaporAuditar")))
            Else
                dsTablaExiste = guardarEmpresa.ConsultarNombreEmpresa(txtNombreEmpresa.Text)
            End If

            ' Any returned row counts as a repeated name: the save is skipped and the message is
            ' shown.
            If dsTablaExiste.TblEmpresa.Rows.Count > 0 Then
                lblNombreRepetido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNombreEmpresaRepetido"))
                lblNombreRepetido.Visible = True

            ElseIf dsTablaExiste.TblEmpresa.Rows.Count = 0 Then
                idEmpresa = guardarEmpresa.GuardarEmpresa(dsDatosEmpresa)
                ' The redirect keeps the auditing company, period and user in the list page's
                ' query string.
                Response.Redirect("audListarEmpresas.aspx?IdEmpresa=" & lblIdEmpresaAuditora.Text & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
                lblNombreRepetido.Visible = False
                lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True

            End If
            ' Reached after a repeated-name rejection; the contact fields are shown again because
            ' Page_Load hid them.
            btnAceptar.Visible = True

            If lblAuditora.Text = "" Then
                lblContacto.Visible = True
                txtContacto.Visible = True
            End If

        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught and shown in the error control; other
            ' exceptions propagate.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)

        End Try

    End Sub

    ''' <summary> 
    ''' Funcion que valida que el campo fecha si contenga algo, que tenga el formato dd/mm/yyyy y que este valor sea valido como fecha
    ''' </summary> 
    ''' <param name="source">Objeto que solicita el servicio</param> 
    ''' <param name="args">Propiedades que se inicializan desde el evento</param>
    Protected Sub cvValidadorFecha_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvValidadorFecha.ServerValidate
        ' args.Value is the text of the validated date control.
        args.IsValid = WebCambios.FechaSinHoraEsValida(args.Value)
    End Sub

    ''' <summary> 
    ''' Funcion que valida si el valor ingresado no sea mayor a la longitud maxima del campo
    ''' </summary> 
    ''' <param name="source">Objeto que solicita el servicio</param> 
    ''' <param name="args">Propiedades que se inicializan desde el evento</param>
    Protected Sub cvNombreEmpresa_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvNombreEmpresa.ServerValidate
        ' The error text includes the field's limit, so MaxLength 100 produces a message that
        ' states 100; the text is set whether or not the value passes.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreEmpresa.MaxLength)
        cvNombreEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreEmpresa.MaxLength)
    End Sub

    ''' <summary> 
    ''' Funcion que valida si el valor ingresado no sea mayor a la longitud maxima del campo
    ''' </summary> 
    ''' <param name="source">Objeto que solicita el servicio</param> 
    ''' <param name="args">Propiedades que se inicializan desde el evento</param>
    Protected Sub cvDescripcionEmpresa_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvDescripcionEmpresa.ServerValidate
        ' Same length check as the name field, applied to the description with its own MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionEmpresa.MaxLength)
        cvDescripcionEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionEmpresa.MaxLength)
    End Sub

#End Region

End Class
