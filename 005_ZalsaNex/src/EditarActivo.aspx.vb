Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Comunes

''' <summary>
''' Lets a user create or edit an asset (description and value) for an empresa, within either a
''' configuration menu or a study menu. On the first load it reads the ids from the query string,
''' fills the form from any existing asset, and shows the empresa name. It then builds the master
''' page menu and applies profile-based restrictions. The ids are kept in labels so they survive
''' postbacks, and they are copied back into the private fields on every request. Saving sends a
''' one-row DsActivoImpactado to the service, and "add another" reloads the page without IdActivo so
''' the form starts empty.
''' </summary>
Public Class EditarActivo
    Inherits BasePage

#Region "Variables"

    ''' <summary>
    ''' These fields are not kept between requests; Page_Load refills them from the hidden labels
    ''' each time, so the handlers below read them only after that has run.
    ''' </summary>
    Private idEmpresa As Integer
    Private idActivo As Integer
    Private idEstudioAmenaza As Integer

#End Region

#Region "Eventos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then

            ' Sets a default of "0" that CargarActivo may overwrite; Permisos treats a value of 0
            ' as "no value saved yet".
            txtValor.Text = "0"

            If Not IsNothing(Request.Params("IdActivo")) Then
                idActivo = Request.Params("IdActivo")
                CargarActivo(idActivo)
            End If

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                CargarNombreEmpresa(Request.Item("IdEmpresa"))
            End If

            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                idEstudioAmenaza = Request.Item("IdEstudioAmenaza")

            End If

            ' The labels are the only state carried across postbacks. A missing parameter leaves
            ' its label empty, and the checks further down then skip that field, which keeps its
            ' default of 0.
            lblIdActivo.Text = Request.Params("IdActivo")
            lblIdEmpresa.Text = Request.Item("IdEmpresa")
            lblIdEstudioAmenaza.Text = Request.Item("IdEstudioAmenaza")

            '''' CARGAR MENU
            Dim masterConsulta As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim datosPagina As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

            ' The presence of "mod" chooses the context. Without it, the configuration menu is
            ' loaded and the study labels are hidden. With it, the study menu is loaded and the
            ' study name is shown.
            If (String.IsNullOrEmpty(Request.Item("mod"))) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                masterConsulta.CargarMenu("0403", 8, datosPagina, 0, Request("idEmpresa"))
                masterConsulta.RutaPagina("0403020206", datosPagina)
            Else
                obtenerNombreEstudio(Request.Item("idEstudio"))
                masterConsulta.CargarMenu("0404", 6, datosPagina, Request.Item("idEstudio"), lblIdEmpresa.Text)
                masterConsulta.RutaPagina("04040305", datosPagina)
            End If
            ' Runs after CargarActivo so that the value checks inside Permisos see the loaded
            ' asset value rather than the default.
            Permisos()

        End If

        ' Runs on postbacks too and relies on implicit string-to-Integer conversion; for example,
        ' label "42" gives idActivo = 42.
        If lblIdActivo.Text <> "" Then
            idActivo = lblIdActivo.Text
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = lblIdEstudioAmenaza.Text
        End If
    End Sub

    Private Sub Permisos()
        Dim dao As DaoUsuario
        dao = New DaoUsuario
        Dim dsPerfil As DataSet
        dsPerfil = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        ' Takes the profile from the first row of the first table, so a user with no profile row
        ' for this empresa makes this line throw.
        Select Case dsPerfil.Tables(0).Rows(0).Item("idPerfil")
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17

                btnAgregarActivo.Enabled = False
                btnAdicionarOtroActivo.Enabled = False

                txtValor.Enabled = False
                btnGuardar.Visible = False

            Case Sesion.perfilEnum.Consultor

                ' A Consultor may add assets only in the study context, that is, when "mod" is
                ' present.
                btnAgregarActivo.Enabled = If(String.IsNullOrEmpty(Request.Item("mod")), False, True)
                btnAdicionarOtroActivo.Enabled = If(String.IsNullOrEmpty(Request.Item("mod")), False, True)
                btnGuardar.Visible = False

                If txtValor.Text.Trim() = "" Then txtValor.Text = "0"
                ' The value stays editable only while it is zero; for example, a loaded value of
                ' 1500 disables the box, and 0 or blank enables it.
                txtValor.Enabled = If(CDbl(txtValor.Text) = 0, True, False)

            Case 16
                If txtValor.Text.Trim() = "" Then txtValor.Text = "0"
                ' This is a text comparison, so "0" shows the add button, while a loaded "0.00"
                ' counts as a saved value and shows Guardar instead.
                btnAgregarActivo.Visible = If(txtValor.Text.Trim() = "0", True, False)
                btnGuardar.Visible = If(btnAgregarActivo.Visible, False, True)
        End Select

    End Sub

    ''' <summary>
    ''' Reads only the first row of the result, so an unknown id gives no row and this method fails.
    ''' </summary>
    Private Sub CargarActivo(ByVal idActivo As Integer)
        Dim valor As DsActivoImpactado
        Dim controlador As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        valor = controlador.CargarActivo(idActivo)

        txtDescripcionActivo.Text = valor.TblActivoImpactado(0).descripcionActivo
        txtValor.Text = valor.TblActivoImpactado(0).valorActivo
    End Sub

    ''' <summary>
    ''' Serves both the add button and the save button. It builds a new dataset with exactly one
    ''' row, and idActivo 0 marks an asset that has no existing id.
    ''' </summary>
    Protected Sub btnAgregarActivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarActivo.Click, btnGuardar.Click
        If (Not Page.IsValid) Then
            Return
        End If

        Dim ds As DsActivoImpactado
        ds = New DsActivoImpactado()
        ds.TblActivoImpactado.AddTblActivoImpactadoRow(ds.TblActivoImpactado.NewTblActivoImpactadoRow())

        If lblIdActivo.Text <> "" Then
            ds.TblActivoImpactado(0).idActivo = lblIdActivo.Text
        Else
            ds.TblActivoImpactado(0).idActivo = 0
        End If

        ds.TblActivoImpactado(0).idEmpresa = lblIdEmpresa.Text
        ds.TblActivoImpactado(0).descripcionActivo = txtDescripcionActivo.Text
        ds.TblActivoImpactado(0).valorActivo = txtValor.Text

        Dim controlador As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            controlador.GuardarActivo(ds)

            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

            ' On success only "add another" remains, so the user cannot submit the same new asset
            ' twice from this form; on a business error the buttons are reset so the user can
            ' retry.
            btnAgregarActivo.Visible = False
            btnAdicionarOtroActivo.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)

            btnAgregarActivo.Visible = True
            btnAdicionarOtroActivo.Visible = False
        End Try

    End Sub

    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)
        Dim valor As DsEmpresa
        Dim controlador As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        valor = controlador.CargarEmpresa(codigoEmpresa)

        lblNombreEmpresa.Text = valor.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim data As DsEstudio
        Dim ctrlEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        data = ctrlEtapaUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = data.TblEstudio(0).nombreEstudio
    End Sub

    Protected Sub btnAdicionarOtroActivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroActivo.Click
        ' Forwards "mod" so the reloaded page keeps the same menu and permission rules.
        Dim modificable As String = ""
        If (Not String.IsNullOrEmpty(Request.Item("mod"))) Then
            modificable = "&mod=" & Request("mod")
        End If
        If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then
            ' Response.Redirect with only a URL ends the current response, so the line below runs
            ' only when there is no nonzero IdEstudioAmenaza.
            Response.Redirect("EditarActivo.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & modificable)
        End If

        ' Leaves out IdActivo, so the next load skips CargarActivo and shows an empty form with
        ' value 0.
        Response.Redirect("EditarActivo.aspx?IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & modificable)
    End Sub

    Protected Sub cvDescripcionActivo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionActivo.ServerValidate

        ' Compares the entered length with the text box MaxLength and sets the message to that
        ' limit on each validation, whatever the result.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionActivo.MaxLength)

        cvDescripcionActivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionActivo.MaxLength)

    End Sub

    Protected Sub cvValorActivo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvValorActivo.ServerValidate
        ' The error message repeats the entered text, so the user sees which input was rejected.
        args.IsValid = WebCambios.DecimalEsValido(args.Value)

        cvValorActivo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValorNoValido"), txtValor.Text)

    End Sub
#End Region


End Class
