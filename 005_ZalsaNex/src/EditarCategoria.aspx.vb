Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports System.Web
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Lets a user create or edit a risk category for a company, optionally inside a study. On the
''' first request Page_Load reads the ids from the query string, loads the category, the company
''' name and the modality list, and copies the ids into labels. Labels keep their text in view
''' state, so on every request, postbacks included, the ids are read back from them into the fields
''' before any click handler runs. AgregarCategoria builds a one-row dataset from the form and those
''' labels and saves it through the configuration service. The list-models button saves first and
''' then redirects using the returned id.
''' </summary>
Public Class EditarCategoria
    Inherits BasePage

#Region "Atributos"

    ''' <summary>
    ''' These fields start at zero on every request and only hold values once Page_Load fills them
    ''' from the query string or the labels.
    ''' </summary>
    Private idEmpresa As Integer

    Private idCategoria As Integer
    Private idEstudio As Integer

#End Region

#Region "Manejador Eventos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request.Item("IdCategoria")) Then
                ' The rfvModelo validator is turned off when an existing category is being edited.
                rfvModelo.Enabled = False
                'Carga Datos
                idCategoria = CType(Request.Item("IdCategoria"), Integer)
                ' Fills the text fields and chooses between the modality dropdown and a fixed
                ' modality label.
                CargarCategoria(idCategoria)
            End If
            If Not IsNothing(Request.Item("IdEmpresa")) Then

                idEmpresa = CType(Request.Item("IdEmpresa"), Integer)

                'Carga el nombre de la empresa
                CargarNombreEmpresa(CType(Request.Item("IdEmpresa"), Integer))

                'Carga el combo de ModRiesgo
                CargarComboModRiesgo(idEmpresa)
            End If

            ' A study id overrides the company: the company is taken from the study, replacing any
            ' IdEmpresa value. The name and combo are reloaded, so both loads run twice when both
            ' parameters are present.
            If (Not String.IsNullOrEmpty(Request("IdEstudio"))) Then
                idEstudio = CType(Request("IdEstudio"), Integer)
                lblIdEmpresa.Text = obtenerDatosEmpresa(idEstudio)
                idEmpresa = CType(lblIdEmpresa.Text, Integer)
                CargarNombreEmpresa(CType(lblIdEmpresa.Text, Integer))
                CargarComboModRiesgo(idEmpresa)
                btnListarModRiesgo.Visible = False
            End If

            ' These labels carry the query values across postbacks, and the block at the end of
            ' Page_Load reads them back on each request.
            lblIdCategoria.Text = Request.Params.Item("IdCategoria")
            lblIdEstudio.Text = Request("IdEstudio")

            ' Without a study the company comes straight from the query string. With a study,
            ' obtenerDatosEmpresa has already set this label.
            If (lblIdEstudio.Text = "") Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            Dim encabezado As EncabezadoAudap = Me.Master
            Dim opcion As String
            ' A missing query parameter concatenates as an empty string, giving for example
            ' "?idEmpresa=5&idUsuario=&idEstudio=".
            opcion = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            ' With no mod the menu uses "0403". With mod="ar" it uses "0404". Any other mod value
            ' passes empty codes. The code field is hidden whenever mod is present.
            If (String.IsNullOrEmpty(Request.Item("mod"))) Then
                encabezado.CargarMenu("0403", 8, opcion, 0, Request("idEmpresa"))
                encabezado.RutaPagina("0403020202", opcion)
            Else
                encabezado.CargarMenu(IIf(Request.Item("mod") = "ar", "0404", ""), 6, opcion, Request("idEstudio"), Request("idEmpresa"))
                encabezado.RutaPagina(IIf(Request.Item("mod") = "ar", "04040301", ""), opcion)
                lblCodigo.Visible = False
                txtCodigo.Visible = False
            End If


            ' Must run after lblIdEmpresa is set, because Permisos converts that label to Integer
            ' and an empty label would throw.
            Permisos()

        End If

        ' Runs on postbacks too, restoring the fields that the click handlers and redirects below
        ' rely on.
        If (lblIdCategoria.Text <> "") Then
            idCategoria = CType(lblIdCategoria.Text, Integer)
        End If

        If (lblIdEmpresa.Text <> "") Then
            idEmpresa = CType(lblIdEmpresa.Text, Integer)
        End If

        If (lblIdEstudio.Text <> "") Then
            idEstudio = CType(lblIdEstudio.Text, Integer)
            btnListarModRiesgo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Reads the first row of the user's profile for this company. Listed profiles lose both save
    ''' buttons, a consultant keeps them only when mod is present, and any other profile leaves them
    ''' as declared. An empty result throws.
    ''' </summary>
    Private Sub Permisos()
        Dim daoPerfiles As New DaoUsuario
        Dim perfil As DataSet

        Dim sesionUsuario As Sesion = CType(Me.Session(WebCambios.DATOS_SESION), Sesion)

        perfil = daoPerfiles.PerfilUsuario(sesionUsuario.IdUsuario, CType(lblIdEmpresa.Text, Integer), 0)
        Dim idperfil As Object

        idperfil = perfil.Tables(0).Rows(0)("idPerfil")
        ' idperfil is an Object, so these comparisons are resolved at run time against the enum
        ' values and the literals 6 and 17.
        If (idperfil = Sesion.perfilEnum.Lider_del_equipo OrElse idperfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idperfil = 6 OrElse idperfil = 17) Then
            btnAgregarCategoria.Enabled = False
            btnAdicionarOtraCategoria.Enabled = False
        ElseIf (idperfil = Sesion.perfilEnum.Consultor) Then
            btnAgregarCategoria.Enabled = Not String.IsNullOrEmpty(Request.Item("mod"))
            btnAdicionarOtraCategoria.Enabled = Not String.IsNullOrEmpty(Request.Item("mod"))
        End If
    End Sub

    ''' <summary>
    ''' Besides returning the company id of the study, this writes it into lblIdEmpresa as a side
    ''' effect. Only the first study row is read.
    ''' </summary>
    Private Function obtenerDatosEmpresa(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim elementos As ISistemaGestionRiesgosEtapaUno
        elementos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = elementos.CargarEstudio(idEstudio)

        ' Buscamos Datos de la Empresa'
        lblIdEmpresa.Text = ds.TblEstudio.Item(0).idEmpresa
        Return lblIdEmpresa.Text
    End Function


    ''' <summary>
    ''' Fills the form from the first category row and returns its modality id. The Try block
    ''' rethrows any exception unchanged.
    ''' </summary>
    Private Function CargarCategoria(ByVal idCategoriaCarga As Integer) As Integer
        Dim ds As DsCategoriaRiesgo
        Dim elementos As IConfiguracionElementoSGR
        elementos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ds = elementos.CargarCategoria(idCategoriaCarga)

        txtDescripcionCategoria.Text = ds.TblCategoriaRiesgo(0).descripcionCategoria
        txtDetalleCategoria.Text = ds.TblCategoriaRiesgo(0).detalleCategoria

        Try
            ' A category already tied to a modality shows it as fixed text and keeps its id in
            ' lblIdModRiesgo, which AgregarCategoria reuses because the dropdown is hidden.
            If (ds.TblCategoriaRiesgo(0).idModRiesgo <> 0) Then
                drpModRiesgo.Visible = False
                lblNombreModRiesgo.Visible = True
                lblNombreModRiesgo.Text = ds.TblCategoriaRiesgo(0).nombreModalidad
                lblIdModRiesgo.Text = CType(ds.TblCategoriaRiesgo(0).idModRiesgo, String)
            Else
                drpModRiesgo.Visible = True

            End If

            ' Typed dataset properties throw on DBNull, so each nullable column is checked before
            ' it is read.
            If (ds.TblCategoriaRiesgo(0).IscodigoNull = False) Then
                txtCodigo.Text = ds.TblCategoriaRiesgo(0).codigo
            End If
            If (ds.TblCategoriaRiesgo(0).IsprovisionNull = False) Then
                lblProvision.Text = CType(ds.TblCategoriaRiesgo(0).provision, String)
            End If
            If (ds.TblCategoriaRiesgo(0).IssaldoProvisionNull = False) Then
                lblSaldoProvision.Text = CType(ds.TblCategoriaRiesgo(0).saldoProvision, String)
            End If
        Catch ex As Exception
            Throw
        End Try
        Return ds.TblCategoriaRiesgo(0).idModRiesgo
    End Function

    Protected Sub btnAgregarCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCategoria.Click
        ' Reading IsValid requires validation to have run. It has, because the button triggers the
        ' page validators before this handler.
        If (Me.Page.IsValid = True) Then
            AgregarCategoria()
        End If
    End Sub

    Private Function AgregarCategoria() As Integer
        Dim sesionUsuario As Sesion = CType(Me.Session(WebCambios.DATOS_SESION), Sesion)
        Dim ds As DsCategoriaRiesgo
        Dim idUsuario As Integer = sesionUsuario.IdUsuario
        Dim elementos As IConfiguracionElementoSGR
        ds = New DsCategoriaRiesgo


        ' The dataset always holds exactly one new row. A category id of 0 marks a new category,
        ' and the label's id marks an edit.
        ds.TblCategoriaRiesgo.AddTblCategoriaRiesgoRow(ds.TblCategoriaRiesgo.NewTblCategoriaRiesgoRow)
        If (lblIdCategoria.Text <> "") Then
            ds.TblCategoriaRiesgo(0).idCategoriaRiesgo = CType(lblIdCategoria.Text, Integer)
            If (lblIdModRiesgo.Text.Trim <> "") Then
                ds.TblCategoriaRiesgo(0).idModRiesgo = CType(lblIdModRiesgo.Text, Integer)
            End If
        Else
            ds.TblCategoriaRiesgo(0).idCategoriaRiesgo = 0
        End If
        ' A visible dropdown overrides any modality taken from the label. The blank item added in
        ' CargarComboModRiesgo maps to 0.
        If (drpModRiesgo.Visible = True) Then
            If (drpModRiesgo.SelectedIndex > -1) Then
                If (drpModRiesgo.SelectedValue.Trim <> "") Then
                    ds.TblCategoriaRiesgo(0).idModRiesgo = CType(drpModRiesgo.SelectedValue, Integer)
                Else
                    ds.TblCategoriaRiesgo(0).idModRiesgo = 0
                End If
            End If
        End If
        ds.TblCategoriaRiesgo(0).idEmpresa = CType(lblIdEmpresa.Text, Integer)
        ds.TblCategoriaRiesgo(0).descripcionCategoria = txtDescripcionCategoria.Text
        ds.TblCategoriaRiesgo(0).detalleCategoria = txtDetalleCategoria.Text
        ds.TblCategoriaRiesgo(0).codigo = txtCodigo.Text
        ' The provision labels are filled only by CargarCategoria, so a new category stores 0. A
        ' loaded value such as "1500.50" is parsed back with the current culture.
        If (lblProvision.Text.Trim <> "") Then
            ds.TblCategoriaRiesgo(0).provision = CType(lblProvision.Text, Decimal)
        Else
            ds.TblCategoriaRiesgo(0).provision = 0
        End If
        If (lblSaldoProvision.Text.Trim <> "") Then
            ds.TblCategoriaRiesgo(0).saldoProvision = CType(lblSaldoProvision.Text, Decimal)
        Else
            ds.TblCategoriaRiesgo(0).saldoProvision = 0
        End If

        ds.TblCategoriaRiesgo(0).idUsuario = idUsuario
        elementos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            WebCambios.LlenarDatosAuditoria(ds)
            ' On success the save button gives way to "add another". On ExceptionLogicaNegocio the
            ' errors are shown, the buttons swap back and 0 is returned. Any other exception
            ' propagates.
            idCategoria = elementos.GuardarCategoria(ds)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAgregarCategoria.Visible = False
            btnAdicionarOtraCategoria.Visible = True
            Return idCategoria
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarCategoria.Visible = True
            btnAdicionarOtraCategoria.Visible = False

            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Only the first company row is read, and an empty result throws.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresaCarga As Integer)
        Dim ds As DsEmpresa
        Dim elementos As IConfiguracionEmpresa
        elementos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ds = elementos.CargarEmpresa(idEmpresaCarga)
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Response.Redirect(url) ends the response, so the first redirect that runs stops the later
    ''' ones. The study path keeps IdEstudio and always adds mod=ar.
    ''' </summary>
    Protected Sub btnAdicionarOtraCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtraCategoria.Click
        'por la ruta de visulrifgo
        If (lblIdEstudio.Text <> "") Then
            Response.Redirect("EditarCategoria.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&IdEstudio=" + CType(idEstudio, String) + "&idUsuario=" & Request("idUsuario") + "&mod=ar")
        End If

        If (String.IsNullOrEmpty(Request.Item("mod"))) Then
            Response.Redirect("EditarCategoria.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("EditarCategoria.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&idUsuario=" & Request("idUsuario") + "&mod=ar")
        End If


    End Sub

    ''' <summary>
    ''' Fails when the detail text is longer than the box's MaxLength, and the message shows that
    ''' limit. For example, 501 characters against a limit of 500 fails.
    ''' </summary>
    Protected Sub cvDetalleCategoria_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleCategoria.ServerValidate

        Dim caracteresIngresados As Integer
        caracteresIngresados = CType(args.Value.Length, Integer)

        If (caracteresIngresados > txtDetalleCategoria.MaxLength) Then
            'Falla la validacion
            args.IsValid = False
            cvDetalleCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDetalleCategoria.MaxLength)
        Else
            'Pasa Validacion
            args.IsValid = True
        End If

    End Sub

    ''' <summary>
    ''' Binds the company's modalities with names as text and ids as values, then adds an empty
    ''' entry so that no modality can be chosen.
    ''' </summary>
    Private Sub CargarComboModRiesgo(ByVal idEmpresa As Integer)
        Dim elementos As IConfiguracionElementoSGR
        elementos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Dim ds As DsModRiesgo
        ds = elementos.ConsultarModRiesgos(idEmpresa)
        drpModRiesgo.DataSource = ds
        drpModRiesgo.DataTextField = ds.TblModRiesgo.nombreModalidadColumn.ColumnName
        drpModRiesgo.DataValueField = ds.TblModRiesgo.idModRiesgoColumn.ColumnName
        drpModRiesgo.DataBind()
        WebCambios.adicionaVacioADropDown(drpModRiesgo)

    End Sub

    ''' <summary>
    ''' Saves only when description and detail are both filled, running just these three validators
    ''' by hand. A failed save returns 0 and keeps the user on the page with the errors shown. If
    ''' either field is empty, nothing is saved and the redirect below carries no category id.
    ''' </summary>
    Protected Sub btnListarModRiesgo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnListarModRiesgo.Click
        If (txtDetalleCategoria.Text <> "" And txtDescripcionCategoria.Text <> "") Then
            cvDescripcionCategoria.Validate()
            cvDetalleCategoria.Validate()
            cvCodigo.Validate()
            If Not (cvDescripcionCategoria.IsValid And cvDetalleCategoria.IsValid And cvCodigo.IsValid) Then
                Return
            End If
            idCategoria = AgregarCategoria()
            Me.lblIdCategoria.Text = CType(idCategoria, String)

            If (Me.lblIdCategoria.Text <> "" AndAlso Me.lblIdCategoria.Text <> "0") Then
                If (String.IsNullOrEmpty(Request.Item("mod"))) Then
                    Response.Redirect("ListarModelosRiesgo.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&IdCategoria=" + CType(idCategoria, String) + "&idUsuario=" & Request("idUsuario"))
                Else
                    Response.Redirect("ListarModelosRiesgo.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&IdCategoria=" + CType(idCategoria, String) + "&idUsuario=" & Request("idUsuario") + "&mod=ar")
                End If
            Else
                Return
            End If

        End If

        If (String.IsNullOrEmpty(Request.Item("mod"))) Then
            Response.Redirect("ListarModelosRiesgo.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("ListarModelosRiesgo.aspx?IdEmpresa=" + CType(idEmpresa, String) + "&idUsuario=" & Request("idUsuario") + "&mod=ar")
        End If

    End Sub


    ''' <summary>
    ''' The length check is delegated to the helper. The message is set on every call but is
    ''' displayed only when the validator fails.
    ''' </summary>
    Protected Sub cvDescripcionCategoria_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionCategoria.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionCategoria.MaxLength)
        cvDescripcionCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionCategoria.MaxLength)
    End Sub

    ''' <summary>
    ''' Same length check as the description, applied to the code field and its own MaxLength.
    ''' </summary>
    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

#End Region

End Class
