Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.IO
Imports System.Web.UI.WebControls
''' <summary>
''' Edits or creates a company record through a page whose company id lives in lblIdEmpresa, so it
''' survives postbacks while the idEmpresa field lasts only one request. On the first request the
''' drop-downs are filled and, when an IdEmpresa query value is present, the stored company and its
''' contacts are loaded into the form. Saving builds a one-row DsEmpresa from the form, optionally
''' stores an uploaded logo under RefPapelesHallazgos, and hands the row to the configuration
''' service, whose returned id replaces the label so later saves update the same record. Contacts
''' are added, edited or deleted through DaoCorreo in a second view of mwEditarEmpresa, and each
''' saved contact redirects back to this page. Server validators check field lengths and the date
''' format before a save is allowed.
''' </summary>
Public Class EditarEmpresa
    Inherits BasePage

    ''' <summary>
    ''' Set from the query string or label only within the current request, and left at 0 when the
    ''' page opens without IdEmpresa; lblIdEmpresa is what carries the id between postbacks.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim metodoEvaluacion As Integer

    ''' <summary>
    ''' carga página
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' These labels keep their visibility in view state, so each request hides them first;
        ' otherwise a message from an earlier postback would still show.
        lblExito.Visible = False
        lblErrorArchivo.Visible = False
        ucErroresLN.Visible = False
        ' Data is loaded only on the first GET; on postbacks the controls keep the user's edits
        ' from view state instead of being overwritten.
        If Not IsPostBack Then
            ' Must run before CargarEmpresa, because that method selects values in these
            ' drop-downs and a value can only be selected once its item exists.
            CargarCombos()

            If Not IsNothing(Request("IdEmpresa")) Then
                ' CInt throws when the query value is not numeric, so a malformed IdEmpresa fails
                ' the page load.
                Me.CargarEmpresa(CInt(Request("IdEmpresa")))
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)
                ' When an existing company is edited, the links to add a company type and view
                ' economic sectors are hidden, as is lblMensaje.
                btnAdicionarTE.Visible = False
                btnVerSE.Visible = False
                lblMensaje.Visible = False

            End If

            Dim maestro As EncabezadoAudap = Master
            ' For a new company lblIdEmpresa is still empty here, so the appended query carries an
            ' empty idEmpresa and the menu receives idEmpresa 0.
            Dim append As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("IdUsuario")
            maestro.CargarMenu("04", 0, append, 0, idEmpresa)
            maestro.RutaPagina("04", append)

            If lblIdEmpresa.Text <> "" Then
                idEmpresa = CInt(lblIdEmpresa.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' carga los contactos correspondientes a la empresa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarContacto()

        ' The grid is hidden when the company has no contacts, and it is rebound only when there
        ' is at least one row.
        Dim correo As New DaoCorreo
        Dim contacto As DataSet
        contacto = correo.ConsultaContactoPorEmpresa(CInt(lblIdEmpresa.Text))
        gvContacto.Visible = contacto.Tables(0).Rows.Count > 0
        If (contacto.Tables(0).Rows.Count > 0) Then
            gvContacto.DataSource = contacto.Tables(0)
            gvContacto.DataBind()
        End If

    End Sub
    ''' <summary>
    ''' carga una empresa por medio de su correspondiente identificador
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub CargarEmpresa(ByVal IdEmpresa As Integer)
        ' Reads row 0 of the returned table, so a company id with no matching row makes the
        ' indexing below throw.
        Dim empresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosEmpresa As DsEmpresa = empresa.CargarEmpresa(IdEmpresa)

        lblIdEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa
        txtNombreEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa
        If datosEmpresa.TblEmpresa(0).IsdescripcionEmpresaNull Then
            txtDescripcionEmpresa.Text = ""
        End If
        If Not datosEmpresa.TblEmpresa(0).IsdescripcionEmpresaNull Then
            txtDescripcionEmpresa.Text = datosEmpresa.TblEmpresa(0).descripcionEmpresa
        End If
        lblIdEmpresa.Text = datosEmpresa.TblEmpresa(0).idEmpresa
        ' A date equal to the sentinel from ObtenerFechaNula means no constitution date was
        ' stored, and the text box is left empty in that case.
        If datosEmpresa.TblEmpresa(0).fechaConstitucion <> WebCambios.ObtenerFechaNula() Then
            txtFechaC.Text = WebCambios.ObtenerFechaComoCadenaSinHora(datosEmpresa.TblEmpresa(0).fechaConstitucion)
        End If
        If datosEmpresa.TblEmpresa(0).IsdireccionPrincipalNull Then
            txtDireccion.Text = ""
        End If
        If Not datosEmpresa.TblEmpresa(0).IsdireccionPrincipalNull Then
            txtDireccion.Text = datosEmpresa.TblEmpresa(0).direccionPrincipal
        End If
        If datosEmpresa.TblEmpresa(0).IstelefonoNull Then
            txtTelefono.Text = ""
        End If
        If Not datosEmpresa.TblEmpresa(0).IstelefonoNull Then
            txtTelefono.Text = datosEmpresa.TblEmpresa(0).telefono

        End If
        ' No else branch is needed on the first load, since the text box starts empty.
        If Not datosEmpresa.TblEmpresa(0).IsciudadNull Then
            txtCiudad.Text = datosEmpresa.TblEmpresa(0).ciudad

        End If
        If Not datosEmpresa.TblEmpresa(0).IslogoNull Then
            lblLogoActual.Text = datosEmpresa.TblEmpresa(0).logo
            ' Keeps the text from index 22 on; for a path written by AgregarEmpresa that removes
            ' the 22-character "~/RefPapelesHallazgos/" prefix, leaving the GUID-prefixed file
            ' name. Substring throws when the stored logo is shorter than 22 characters.
            lblNombreLogo.Text = lblLogoActual.Text.Substring(22)
        End If

        ' SelectedValue must match an item already bound by CargarCombos, otherwise ASP.NET throws
        ' ArgumentOutOfRangeException.
        drpTipoE.SelectedValue = datosEmpresa.TblEmpresa(0).idTipoEmpresa
        drpSectorE.SelectedValue = datosEmpresa.TblEmpresa(0).idSector
        drpMetodo.SelectedValue = datosEmpresa.TblEmpresa(0).idMetodo
        CargarContacto()
    End Sub

    ''' <summary>
    ''' carga la información de los sectores económicos y métodos de evaluación para la creación de una empresa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarCombos()
        ' Fills the company-type, sector and evaluation-method lists from the configuration
        ' service, each bound by column name from its typed dataset.
        Dim seguridad As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim tipoEMpresa As DsTipoEmpresa = seguridad.ConsultarTipoEmpresa()
        Dim sector As DsSectorEconomico = seguridad.ConsultarSectorEconomico()
        Dim metodo As DsMetodoEvaluacion = seguridad.ObtenerMetodo


        drpTipoE.DataSource = tipoEMpresa
        drpTipoE.DataTextField = tipoEMpresa.TblTipoEmpresa.nombreTipoEmpresaColumn.ColumnName
        drpTipoE.DataValueField = tipoEMpresa.TblTipoEmpresa.idTipoEmpresaColumn.ColumnName
        drpTipoE.DataBind()
        ' Runs after DataBind, because binding replaces the item list and would drop an entry
        ' added earlier; AgregarEmpresa treats an empty SelectedValue as "nothing chosen".
        WebCambios.adicionaVacioADropDown(drpTipoE)

        drpSectorE.DataSource = sector
        drpSectorE.DataTextField = sector.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectorE.DataValueField = sector.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectorE.DataBind()
        WebCambios.adicionaVacioADropDown(drpSectorE)

        drpMetodo.DataSource = metodo
        drpMetodo.DataTextField = metodo.TblMetodoEvaluacion.nombreMetodoColumn.ColumnName
        drpMetodo.DataValueField = metodo.TblMetodoEvaluacion.idMetodoColumn.ColumnName
        drpMetodo.DataBind()
        ' The method whose value is "3" is removed before the empty entry is added, so it cannot
        ' be chosen on this page.
        drpMetodo.Items.Remove(drpMetodo.Items.FindByValue("3"))
        WebCambios.adicionaVacioADropDown(drpMetodo)


    End Sub

    ''' <summary>
    ''' crea una nueva empresa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAgregar_Click1(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' Page.IsValid reflects every validator on the page, including the server-side length and
        ' date checks below, so one failing field blocks the save.
        If Page.IsValid = True Then
            Call AgregarEmpresa()
        Else
            lblFormatoFecha.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' agrega la nueva empresa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AgregarEmpresa()
        ' Builds a single-row typed dataset; each drop-down value is copied only when something
        ' other than the empty entry is selected.
        Dim datosEmpresa As New DsEmpresa
        datosEmpresa.TblEmpresa.AddTblEmpresaRow(datosEmpresa.TblEmpresa.NewTblEmpresaRow())
        If drpTipoE.SelectedValue <> "" Then
            datosEmpresa.TblEmpresa(0).idTipoEmpresa = Convert.ToInt32(drpTipoE.SelectedValue)
        End If

        If drpSectorE.SelectedValue <> "" Then
            datosEmpresa.TblEmpresa(0).idSector = Convert.ToInt32(drpSectorE.SelectedValue)
        End If

        If drpMetodo.SelectedValue <> "" Then
            datosEmpresa.TblEmpresa(0).idMetodo = Convert.ToInt32(drpMetodo.SelectedValue)
        End If

        ' An id of 0 marks a new company; a non-empty label carries the id of the company being
        ' edited.
        If lblIdEmpresa.Text <> "" Then
            datosEmpresa.TblEmpresa(0).idEmpresa = CInt(lblIdEmpresa.Text)
        Else
            datosEmpresa.TblEmpresa(0).idEmpresa = 0
        End If

        datosEmpresa.TblEmpresa(0).nombreEmpresa = txtNombreEmpresa.Text
        datosEmpresa.TblEmpresa(0).descripcionEmpresa = txtDescripcionEmpresa.Text

        ' An empty date box is stored as the null-date sentinel, matching the check in
        ' CargarEmpresa.
        If txtFechaC.Text <> "" Then
            datosEmpresa.TblEmpresa(0).fechaConstitucion = WebCambios.ObtenerCadenaComoFechaSinHora(txtFechaC.Text)
        Else
            datosEmpresa.TblEmpresa(0).fechaConstitucion = WebCambios.ObtenerFechaNula()
        End If

        datosEmpresa.TblEmpresa(0).direccionPrincipal = txtDireccion.Text

        datosEmpresa.TblEmpresa(0).telefono = txtTelefono.Text

        datosEmpresa.TblEmpresa(0).ciudad = txtCiudad.Text

        Dim logoRuta As String

        If (fuLogo.HasFile) Then
            ' The GUID in "N" format (32 hex digits) plus "_" keeps uploads with the same file
            ' name from overwriting each other, and Path.GetFileName drops any client-side folder
            ' part.
            Dim nombreArchivo As String = Guid.NewGuid().ToString("N") & "_" & Path.GetFileName(fuLogo.FileName)
            Dim rutaArchivo As String = Server.MapPath("~/RefPapelesHallazgos") + "\" + nombreArchivo
            logoRuta = "~/RefPapelesHallazgos/" & nombreArchivo

            Dim extension As String = Path.GetExtension(nombreArchivo)
            ' The comparison is exact and case-sensitive, so for example "logo.PNG" is rejected
            ' with the Extension message.
            If extension = ".jpg" Or extension = ".bmp" Or extension = ".gif" Or extension = ".png" Then

                Dim posted As Integer = fuLogo.PostedFile.ContentLength
                ' Size is in bytes: a 99,999-byte file is saved, while one of 100,000 bytes is
                ' rejected and the method returns before anything is sent to the service.
                If posted < 100000 Then
                    fuLogo.PostedFile.SaveAs(rutaArchivo)
                    datosEmpresa.TblEmpresa(0).logo = logoRuta
                Else
                    lblErrorArchivo.Text = Me.GetLocalResourceObject("Tamano")
                    lblErrorArchivo.Visible = True
                    Exit Sub
                End If
            Else
                lblErrorArchivo.Text = Me.GetLocalResourceObject("Extension")
                lblErrorArchivo.Visible = True
                Exit Sub
            End If

        ElseIf Me.lblLogoActual.Text <> "" Then
            datosEmpresa.TblEmpresa(0).logo = Me.lblLogoActual.Text


        End If

        Dim empresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Try
            ' The service returns the stored id; writing it back to the label makes the next click
            ' update this company instead of creating another one.
            lblIdEmpresa.Text = empresa.GuardarEmpresa(datosEmpresa)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            lblMensaje.Visible = False
        Catch ex As Exception
            lblErrorCargueArchivos.Text = ex.Message
            lblErrorCargueArchivos.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' validador de fecha
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvValidadorFecha_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvValidadorFecha.ServerValidate
        ' Only the format is checked here; cvFechaC separately checks the length of the same text
        ' box.
        args.IsValid = WebCambios.FechaSinHoraEsValida(args.Value)
    End Sub

    ''' <summary>
    ''' botón para redireccionar a la creación de un nuevo tipo de empresa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAdicionarTE_Click(sender As Object, e As EventArgs) Handles btnAdicionarTE.Click

        ' Only the user id is forwarded; the company id is not passed to the company-type page.
        Response.Redirect("EditarTipoE.aspx?idUsuario=" & Request("idUsuario"))


    End Sub
    ''' <summary>
    ''' botón para redireccionar a la edición de sectores económicos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnVerSE_Click(sender As Object, e As EventArgs) Handles btnVerSE.Click
        ' Passes the company id only once one exists, that is, after a load or a successful save.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
            Response.Redirect("EditarSectorE.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("EditarSectorE.aspx")
        End If

    End Sub

    ''' <summary>
    ''' descripción de la empresa
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvDescripcionEmpresa_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvDescripcionEmpresa.ServerValidate
        ' The error text is set on every validation, so the message always shows the current
        ' MaxLength of the text box.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionEmpresa.MaxLength)
        cvDescripcionEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionEmpresa.MaxLength)
    End Sub

    ''' <summary>
    ''' Agrega contacto de una empresa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        ' An empty txtIdContacto is what btnAceptar reads as "new contact", so it is cleared
        ' together with the other fields before the edit view opens.
        txtIdContacto.Text = ""
        txtNombreContacto.Text = ""
        txtTelContacto.Text = ""
        txtCargoContacto.Text = ""
        mwEditarEmpresa.SetActiveView(vwEdicion)

    End Sub

    ''' <summary>
    ''' acepta adición o edición de un contacto
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Dim Contacto As New DaoCorreo
            ' Values are trimmed when a contact is added but sent as typed when one is updated.
            If txtIdContacto.Text = "" Then
                Contacto.AgregaContacto(CInt(lblIdEmpresa.Text), txtNombreContacto.Text.Trim, txtTelContacto.Text.Trim, txtCargoContacto.Text.Trim)
            Else
                Contacto.ActualizaContacto(CInt(txtIdContacto.Text), txtNombreContacto.Text, txtTelContacto.Text, txtCargoContacto.Text)

            End If
            ' Reloading with a GET makes Page_Load run its first-load path again, refreshing the
            ' company fields and the contact grid.
            Response.Redirect("EditarEmpresa.aspx" & "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("IdUsuario"))

        Catch ex As Exception
            lblErrorCargueArchivos.Text = ex.Message
            lblErrorCargueArchivos.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' carga información inicial de contacto para edición o eliminación del mismo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvContacto_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvContacto.RowCommand

        Try
            ' CommandArgument holds the contact id bound in the grid row; EDITAR fills the edit
            ' view with that contact, ELIMINAR deletes it and rebinds the grid.
            Select Case e.CommandName
                Case "EDITAR"
                    Dim AdminContacto As New DaoCorreo
                    Dim Contacto As DataSet

                    Contacto = AdminContacto.ConsultaContactoPorContacto(e.CommandArgument)
                    txtIdContacto.Text = Contacto.Tables(0).Rows(0).Item("idContacto")
                    txtNombreContacto.Text = Contacto.Tables(0).Rows(0).Item("nombreContacto")
                    ' Phone and position may be stored as DBNull, and assigning DBNull to Text
                    ' would fail, so they are mapped to empty strings.
                    If IsDBNull(Contacto.Tables(0).Rows(0).Item("telefonos")) Then
                        txtTelContacto.Text = ""
                    Else
                        txtTelContacto.Text = Contacto.Tables(0).Rows(0).Item("telefonos")
                    End If

                    If IsDBNull(Contacto.Tables(0).Rows(0).Item("cargo")) Then
                        txtCargoContacto.Text = ""
                    Else
                        txtCargoContacto.Text = Contacto.Tables(0).Rows(0).Item("cargo")
                    End If
                    mwEditarEmpresa.SetActiveView(vwEdicion)
                Case "ELIMINAR"

                    Dim AdminContacto As New DaoCorreo
                    AdminContacto.EliminaContacto(e.CommandArgument)
                    CargarContacto()


            End Select
        Catch ex As ExceptionLogicaNegocio
            lblErrorCargueArchivos.Text = ex.Message
            lblErrorCargueArchivos.Visible = True

        End Try

    End Sub
    ''' <summary>
    ''' validador de nombre de una empresa
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvNombreEmpresa_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvNombreEmpresa.ServerValidate
        ' Fails when the entered name is longer than the text box's MaxLength, and the message is
        ' formatted with that limit.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreEmpresa.MaxLength)
        cvNombreEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreEmpresa.MaxLength)
    End Sub

    ''' <summary>
    ''' validador de fecha de constitución de una empresa
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvFechaC_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvFechaC.ServerValidate
        ' Checks only the length of the date text; the format is checked by cvValidadorFecha.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtFechaC.MaxLength)
        cvFechaC.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtFechaC.MaxLength)
    End Sub

    ''' <summary>
    ''' validador de dirección de una empresa
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvDireccion_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvDireccion.ServerValidate
        ' Fails when the address exceeds txtDireccion.MaxLength, with the limit shown in the
        ' message.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDireccion.MaxLength)
        cvDireccion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDireccion.MaxLength)
    End Sub

    ''' <summary>
    ''' validador de ciudad de una empresa
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvCiudad_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvCiudad.ServerValidate
        ' Fails when the city exceeds txtCiudad.MaxLength, with the limit shown in the message.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCiudad.MaxLength)
        cvCiudad.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCiudad.MaxLength)
    End Sub

    ''' <summary>
    ''' validador de teléfono de la empresa
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvTelefono_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvTelefono.ServerValidate
        ' Fails when the phone text exceeds txtTelefono.MaxLength, with the limit shown in the
        ' message.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtTelefono.MaxLength)
        cvTelefono.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtTelefono.MaxLength)
    End Sub

End Class
