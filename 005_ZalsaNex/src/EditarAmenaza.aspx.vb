Imports Com.Alvozo.LogicaNegocio
Imports LogicaNegocio = Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Modelo
Imports System.Configuration.ConfigurationSettings
Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Code-behind for a page that loads and saves one threat record (Amenaza) for a company,
''' optionally within a study category. On first load it reads the query string and fills the form
''' through services from LocalizadorServicios. It keeps the resolved identifiers in labels, because
''' the integer fields are reset on every request and Page_Load reads them back from those labels.
''' Saving builds a one-row DsAmenaza from the form and passes it to GuardarAmenaza. After a
''' successful save the save button is replaced by an "add another" button, which redirects to a
''' blank copy of the page. Server-side validators check text lengths before any save.
''' </summary>
Public Class EditarAmenaza
    Inherits BasePage
    Dim idEmpresa, idAmenaza, idEstudio, idEstudioCategoria, idCategoria As Integer
    Dim idUsuario As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not (IsNothing(Request.Params("IdAmenaza"))) Then
                idAmenaza = CInt(Request.Params("IdAmenaza"))
                CargarAmenaza(idAmenaza)
            End If
            If Not (IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
            End If
            ' The study id from the query string goes into the label first; the IdEstudioCategoria
            ' branch below may overwrite it with the study that owns the category.
            If Not String.IsNullOrEmpty(Request("idEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If
            If Not (IsNothing(Request.Params("IdEstudioCategoria"))) Then
                idEstudioCategoria = CInt(Request.Params("IdEstudioCategoria"))
                lblIdEstudioCategoria.Text = CStr(idEstudioCategoria)
                ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(idEstudioCategoria)
                idEstudio = CInt(lblIdEstudio.Text)
                idCategoria = CInt(lblIdCategoriaRiesgo.Text)
                ObteneridEmpresaPorIdEstudio(idEstudio)
                idEmpresa = CInt(lblIdEmpresa.Text)
                CargarNombreEmpresa(idEmpresa)
            End If

            ' With no study known, idEstudio is still 0, so the label gets "0". The later
            ' CInt(lblIdEstudio.Text) calls then get a number.
            If lblIdEstudio.Text = "" Then lblIdEstudio.Text = CStr(idEstudio)
            lblIdAmenaza.Text = Request.Params("IdAmenaza")
            ' If neither IdEmpresa nor IdEstudioCategoria was given, idEmpresa is 0 and the label
            ' becomes "0". Permisos then looks up the profile for company 0.
            lblIdEmpresa.Text = CStr(idEmpresa)

            Dim menu As EncabezadoAudap = Me.Master
            ' Query values are concatenated as they are; a missing parameter adds nothing after
            ' its "=".
            Dim ruta As String = "?idEmpresa=" + Me.lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")

            ' Without "mod", the menu uses code "0403" and takes the company from the query
            ' string. With mod="ar" it uses "0404"/"04040304"; any other mod value passes empty
            ' codes. In both mod cases the code field is hidden.
            If String.IsNullOrEmpty(Request("mod")) Then
                menu.CargarMenu("0403", 8, ruta, 0, CInt(Request("idEmpresa")))
                menu.RutaPagina("0403020203", ruta)
            Else
                menu.CargarMenu(CStr(IIf(Request("mod") = "ar", "0404", "")), 6, ruta, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
                menu.RutaPagina(CStr(IIf(Request("mod") = "ar", "04040304", "")), ruta)
                lblCodigo.Visible = False
                txtCodigo.Visible = False
            End If
            Permisos()
        End If

        ' This runs on postbacks as well. It restores the ids from the labels, whose text persists
        ' across postbacks, so the click handlers see the same values as the first load.
        If Not lblIdAmenaza.Text = "" Then
            idAmenaza = CInt(lblIdAmenaza.Text)
        End If
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If Not lblIdEstudioCategoria.Text = "" Then
            idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
        End If
    End Sub

    ''' <summary>
    ''' Takes idPerfil from the first row returned for the session user and the current company.
    ''' Leader, company manager and profiles 6 and 17 get both buttons disabled. A consultant gets
    ''' each button enabled only when its query key ("mod" or "modulo") is present. Any other
    ''' profile keeps the buttons as they are.
    ''' </summary>
    Private Sub Permisos()

        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim dsPermisos As DataSet = daoUsuario.PerfilUsuario(datosSesion.IdUsuario, CInt(lblIdEmpresa.Text), 0)

        Dim perfil As Object = dsPermisos.Tables(0).Rows(0).Item("idPerfil")

        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            Me.btnAgregarAmenaza.Enabled = False
            Me.btnAdicionarOtraAmenaza.Enabled = False
        ElseIf perfil = Sesion.perfilEnum.Consultor Then
            Me.btnAgregarAmenaza.Enabled = Not String.IsNullOrEmpty(Request("mod"))
            Me.btnAdicionarOtraAmenaza.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
        End If

    End Sub

    ''' <summary>
    ''' Fills the form from the first returned row. Typed datasets throw StrongTypingException when
    ''' a DBNull column is read. Catching it here means a null eventoOperativo simply leaves the
    ''' radio list unselected. codigo is checked explicitly instead.
    ''' </summary>
    Private Sub CargarAmenaza(ByVal IdAmenaza As Integer)

        Dim dsAmenaza As DsAmenaza
        Dim servicioElemento As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        dsAmenaza = servicioElemento.CargarAmenaza(IdAmenaza)
        txtDescripcionAmenaza.Text = dsAmenaza.TblAmenaza.Item(0).descripcionAmenaza
        txtDetalleAmenaza.Text = dsAmenaza.TblAmenaza.Item(0).detalleAmenaza
        txtDetalleAmenaza.Wrap = True
        Try
            If Not dsAmenaza.TblAmenaza.Item(0).IscodigoNull Then
                txtCodigo.Text = dsAmenaza.TblAmenaza.Item(0).codigo
            End If
            ' False maps to "0" and True to "1", the same values AgregarAmenaza parses back.
            If dsAmenaza.TblAmenaza.Item(0).eventoOperativo = False Then rblEvento.SelectedValue = CStr(0) Else rblEvento.SelectedValue = CStr(1)
        Catch ex As System.Data.StrongTypingException

        End Try

    End Sub

    ''' <summary>
    ''' Page.IsValid includes the three server-side length validators below, so an over-long field
    ''' blocks the save.
    ''' </summary>
    Protected Sub btnAgregarAmenaza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarAmenaza.Click
        If Me.Page.IsValid Then
            AgregarAmenaza()
        End If


    End Sub

    Private Sub AgregarAmenaza()

        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        idUsuario = datosSesion.IdUsuario

        Dim res As String = "True"
        Dim dsAmenaza As New Com.Alvozo.LogicaNegocio.DsAmenaza
        ' The new row must be added to the table before the assignments below, which all address
        ' row 0.
        dsAmenaza.TblAmenaza.AddTblAmenazaRow(dsAmenaza.TblAmenaza.NewTblAmenazaRow)

        ' A page opened without IdAmenaza has an empty label, so idAmenaza is sent as 0.
        If lblIdAmenaza.Text <> "" Then
            dsAmenaza.TblAmenaza(0).idAmenaza = CInt(lblIdAmenaza.Text)
        Else
            dsAmenaza.TblAmenaza(0).idAmenaza = 0
        End If
        dsAmenaza.TblAmenaza(0).idEmpresa = CInt(lblIdEmpresa.Text)
        dsAmenaza.TblAmenaza(0).descripcionAmenaza = txtDescripcionAmenaza.Text
        dsAmenaza.TblAmenaza(0).detalleAmenaza = txtDetalleAmenaza.Text

        dsAmenaza.TblAmenaza(0).codigo = txtCodigo.Text

        ' Only the value 1 stores True; for example, "1" parses to 1.0. No selection, or any other
        ' value, stores False.
        If rblEvento.SelectedIndex > -1 Then
            If CDbl(rblEvento.SelectedValue) = 1 Then
                dsAmenaza.TblAmenaza(0).eventoOperativo = True
            Else
                dsAmenaza.TblAmenaza(0).eventoOperativo = False
            End If
        Else
            dsAmenaza.TblAmenaza(0).eventoOperativo = False
        End If

        dsAmenaza.TblAmenaza(0).idUsuario = idUsuario
        Dim servicioElemento As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Try
            ' Audit data is filled in before GuardarAmenaza. Only ExceptionLogicaNegocio is
            ' caught: it shows the errors and keeps the save button. Any other exception
            ' propagates.
            WebCambios.LlenarDatosAuditoria(dsAmenaza)
            servicioElemento.GuardarAmenaza(dsAmenaza)
            lblExito.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblExito"), String))
            lblExito.Visible = True
            btnAgregarAmenaza.Visible = False
            btnAdicionarOtraAmenaza.Visible = True

        Catch ex As ExceptionLogicaNegocio

            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            btnAgregarAmenaza.Visible = True
            btnAdicionarOtraAmenaza.Visible = False

        End Try

    End Sub

    ''' <summary>
    ''' Uses the first row of the result, so the company id must match an existing company.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim servicioElemento As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsConfiguracion As DsEmpresa
        dsConfiguracion = servicioElemento.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsConfiguracion.TblEmpresa.Item(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Writes the study id and risk category id into labels; Page_Load parses them right after this
    ''' call.
    ''' </summary>
    Public Sub ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(ByVal idEstudioCategoria As Integer)
        Dim ds As DsRiesgoAmenazaEstudio
        Dim servicioElemento As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = servicioElemento.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(idEstudioCategoria)
        lblIdEstudio.Text = CStr(ds.TblRiesgoAmenazaEstudio.Item(0).idEstudio)
        lblIdCategoriaRiesgo.Text = CStr(ds.TblRiesgoAmenazaEstudio.Item(0).idCategoriaRiesgo)

    End Sub

    ''' <summary>
    ''' The owning company's id is written to lblIdEmpresa, where Page_Load reads it.
    ''' </summary>
    Private Sub ObteneridEmpresaPorIdEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim servicioElemento As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = servicioElemento.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = CStr(ds.TblEstudio.Item(0).idEmpresa)

    End Sub

    ''' <summary>
    ''' Response.Redirect(url) ends the response, so the second redirect runs only when there is no
    ''' study category. IdAmenaza is not passed on, so the new page opens an empty form, while "mod"
    ''' is kept.
    ''' </summary>
    Protected Sub btnAdicionarOtraAmenaza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtraAmenaza.Click
        Dim mod_ As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod_ = "&mod=" & Request("mod")
        End If

        If lblIdEstudioCategoria.Text <> "" Then
            idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
            Response.Redirect("EditarAmenaza.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioCategoria=" & idEstudioCategoria & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod_)
        End If
        Response.Redirect("EditarAmenaza.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod_)
    End Sub

    ''' <summary>
    ''' The entered length is checked against the textbox MaxLength. The message is formatted with
    ''' that limit on every validation, whatever the result; the two validators below follow the
    ''' same pattern.
    ''' </summary>
    Protected Sub cvDetalleAmenaza_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleAmenaza.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDetalleAmenaza.MaxLength)
        cvDetalleAmenaza.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtDetalleAmenaza.MaxLength)
    End Sub

    Protected Sub cvDescripcionAmenaza_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionAmenaza.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionAmenaza.MaxLength)
        cvDescripcionAmenaza.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtDescripcionAmenaza.MaxLength)
    End Sub

    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtCodigo.MaxLength)
    End Sub

End Class
