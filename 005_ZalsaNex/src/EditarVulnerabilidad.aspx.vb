Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.ValueObjects
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class EditarVulnerabilidad
    Inherits BasePage

#Region "Atributos"
    ''' <summary>
    ''' Holds the company, vulnerability and threat-study ids for the current request only; because
    ''' the page instance is new on every request, Page_Load restores them from the hidden-value
    ''' labels after each postback.
    ''' </summary>
    Private idEmpresa As Integer
    Private idVulnerabilidad As Integer
    Private idEstudioAmenaza As Integer
#End Region

#Region "Métodos"

    ''' <summary>
    ''' On first load, reads the ids from the request, fills the form and header, and copies the ids
    ''' into labels so their view state carries them across postbacks; on every load, it then parses
    ''' them back from those labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False
        If Not Me.IsPostBack Then
            ' A missing IdVulnerabilidad leaves the field at 0, so the label shows "0" and the
            ' form fields stay empty; a non-numeric value makes CInt throw.
            If Not IsNothing(Request.Params("IdVulnerabilidad")) Then
                idVulnerabilidad = CInt(Request.Params("IdVulnerabilidad"))
                CargarVulnerabilidad(idVulnerabilidad)
            End If
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
            End If
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                idEstudioAmenaza = CInt(Request.Params("IdEstudioAmenaza"))
            End If
            ' Labels always get a value here, even "0", so the later blank checks only skip when
            ' view state has been lost.
            lblIdVulnerabilidad.Text = CStr(idVulnerabilidad)
            lblIdEmpresa.Text = CStr(idEmpresa)
            lblIdEstudioAmenaza.Text = CStr(idEstudioAmenaza)

            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            'Evento para cagar los items del menu
            Dim querystring As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

            ' Without a mod value the page shows the company-level menu and route, with study 0;
            ' with one it shows the study header, hides the code field and loads the study-level
            ' menu.
            If String.IsNullOrEmpty(Request("mod")) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                master.CargarMenu("0403", 8, querystring, 0, CInt(Request("idEmpresa")))
                'Evento para cargar el Control de Ruta de la pagina
                master.RutaPagina("0403020208", querystring)
            Else
                obtenerNombreEstudio(CInt(Request("idEstudio")))
                master.CargarMenu("0404", 6, querystring, CInt(Request("IdEstudio")), CInt(lblIdEmpresa.Text))

                'Evento para cargar el Control de Ruta de la pagina
                master.RutaPagina("04040305", querystring)
            End If

            ' Runs last on first load because it reads the company id from lblIdEmpresa, which
            ' must already be set.
            Permisos()
        End If
        ' Restores the fields on postbacks, such as the button clicks, which would otherwise see
        ' them as 0.
        If Not lblIdVulnerabilidad.Text = "" Then
            idVulnerabilidad = CInt(lblIdVulnerabilidad.Text)
        End If
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If Not lblIdEstudioAmenaza.Text = "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables the save and add-another buttons from the user's profile for this
    ''' company, taken from the first row of the first table returned.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim dsUsuario As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil As Object = dsUsuario.Tables(0).Rows(0).Item("idPerfil")

        ' For these four profiles both buttons are disabled whatever the mode; profiles not
        ' matched by either branch keep the buttons' existing state.
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            btnAgregar.Enabled = False
            btnAdicionarOtraVulnerabilidad.Enabled = False
        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then
            ' A consultant can save only in study mode, meaning when a non-empty mod value is in
            ' the request.
            btnAgregar.Enabled = Not String.IsNullOrEmpty(Request("mod"))
            btnAdicionarOtraVulnerabilidad.Enabled = Not String.IsNullOrEmpty(Request("mod"))
        End If
    End Sub
    ''' <summary>
    ''' Expects the service to return at least one company row; it shows the first row's name.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Switches the header to study mode and hides the code input, then shows the name from the
    ''' first study row.
    ''' </summary>
    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        lblCodigo.Visible = False
        txtCodigo.Visible = False

        Dim dsEstudio As DsEstudio
        Dim servicioAPconsultar As ISistemaGestionRiesgosEtapaUno
        servicioAPconsultar = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = servicioAPconsultar.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
    End Sub

    ''' <summary>
    ''' Fills the three text boxes from the first row returned for the id; description is read
    ''' outside the try block, so a failure there is not caught.
    ''' </summary>
    Private Sub CargarVulnerabilidad(ByVal IdVulnerabilidad As Integer)
        Dim servicio As IConfiguracionElementoSGR
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsVulnerabilidad As DsVulnerabilidad = servicio.CargarVulnerabilidad(IdVulnerabilidad)
        txtDescripcionVulnerabilidad.Text = dsVulnerabilidad.TblVulnerabilidad(0).descripcionVulnerabilidad
        Try
            ' Each nullable column is checked before reading, since reading a null typed column
            ' raises an exception; null shows as an empty box.
            If dsVulnerabilidad.TblVulnerabilidad(0).IsdetalleVulnerabilidadNull Then
                txtDetalleVulnerabilidad.Text = ""
            End If
            If Not dsVulnerabilidad.TblVulnerabilidad(0).IsdetalleVulnerabilidadNull Then
                txtDetalleVulnerabilidad.Text = dsVulnerabilidad.TblVulnerabilidad(0).detalleVulnerabilidad
            End If

            If dsVulnerabilidad.TblVulnerabilidad(0).IscodigoNull Then
                txtCodigo.Text = ""
            End If
            If Not dsVulnerabilidad.TblVulnerabilidad(0).IscodigoNull Then
                txtCodigo.Text = dsVulnerabilidad.TblVulnerabilidad(0).codigo
            End If
        Catch ex As Exception
            'No hay valor
        End Try

    End Sub

    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        If Page.IsValid Then
            AgregarVulnerabilidad()
        End If
    End Sub
    ''' <summary>
    ''' Builds a one-row dataset from the form and hands it to the service to save; the outcome
    ''' toggles which button is visible.
    ''' </summary>
    Private Sub AgregarVulnerabilidad()
        Dim servicio As IConfiguracionElementoSGR
        Dim dsVulnerabilidad As New DsVulnerabilidad

        ' Adds exactly one new row, so index 0 below refers to it.
        dsVulnerabilidad.TblVulnerabilidad.AddTblVulnerabilidadRow(dsVulnerabilidad.TblVulnerabilidad.NewTblVulnerabilidadRow())
        ' When the label is blank the id is 0; on a fresh page the label already holds "0", so
        ' both paths send 0.
        If Not lblIdVulnerabilidad.Text = "" Then
            dsVulnerabilidad.TblVulnerabilidad(0).idVulnerabilidad = CInt(lblIdVulnerabilidad.Text)
        Else
            dsVulnerabilidad.TblVulnerabilidad(0).idVulnerabilidad = 0
        End If
        dsVulnerabilidad.TblVulnerabilidad(0).idEmpresa = CInt(lblIdEmpresa.Text)
        dsVulnerabilidad.TblVulnerabilidad(0).descripcionVulnerabilidad = txtDescripcionVulnerabilidad.Text
        dsVulnerabilidad.TblVulnerabilidad(0).detalleVulnerabilidad = txtDetalleVulnerabilidad.Text
        ' Saves the code text even when the code box is hidden in study mode.
        dsVulnerabilidad.TblVulnerabilidad(0).codigo = txtCodigo.Text
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            servicio.GuardarVulnerabilidad(dsVulnerabilidad)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            ' After a successful save only the add-another button is shown, so the same form
            ' cannot be submitted twice from this view.
            btnAgregar.Visible = False
            btnAdicionarOtraVulnerabilidad.Visible = True

        Catch ex As ExceptionLogicaNegocio
            ' Business-rule errors are shown in the error control and the save button stays
            ' available for a retry; other exception types are not caught here.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregar.Visible = True
            btnAdicionarOtraVulnerabilidad.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Reloads this page blank for a new entry, keeping company, study, user and mode but not the
    ''' vulnerability id.
    ''' </summary>
    Protected Sub btnAdicionarOtraVulnerabilidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtraVulnerabilidad.Click
        Dim modValue As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            modValue = "&mod=" & Request("mod")
        End If

        ' Carries the threat-study id only when it is set and not "0"; Response.Redirect ends the
        ' response by default, so the second redirect runs only when this one is skipped.
        If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
            Response.Redirect("EditarVulnerabilidad.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & modValue)
        End If
        Response.Redirect("EditarVulnerabilidad.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & modValue)

    End Sub
    ''' <summary>
    ''' Passes the entered length and the box's MaxLength to the shared check; the message is set
    ''' every time, so with MaxLength 200 the resource text has 200 placed in its placeholder.
    ''' </summary>
    Protected Sub cvDetalleVulnerabilidad_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleVulnerabilidad.ServerValidate

        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDetalleVulnerabilidad.MaxLength)
        cvDetalleVulnerabilidad.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDetalleVulnerabilidad.MaxLength)
    End Sub
    ''' <summary>
    ''' Same length check and message for the code box.
    ''' </summary>
    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate

        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtCodigo.MaxLength)
    End Sub
    ''' <summary>
    ''' Same length check and message for the description box.
    ''' </summary>
    Protected Sub cvDescripcionVulnerabilidad_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionVulnerabilidad.ServerValidate

        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionVulnerabilidad.MaxLength)
        cvDescripcionVulnerabilidad.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDescripcionVulnerabilidad.MaxLength)
    End Sub


#End Region

End Class
