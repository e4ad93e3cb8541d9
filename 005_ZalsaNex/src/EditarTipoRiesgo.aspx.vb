Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class EditarTipoRiesgo
    Inherits BasePage

    ''' <summary>
    ''' Instance fields start empty on every request, so Page_Load restores idEmpresa and
    ''' idEstudioAmenaza from the hidden labels before any button handler runs.
    ''' </summary>
    Private idEmpresa As Integer
    Private idActivo As Integer
    Private idEstudioAmenaza As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        ' The query string is read only on the first load, so postbacks depend on the label values
        ' kept in view state rather than on the URL.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                Me.CargarNombreEmpresa(CInt(Request("IdEmpresa")))
            End If
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                idEstudioAmenaza = CInt(Request("IdEstudioAmenaza"))
            End If

            ' These labels store the raw query values, which lets later postbacks recover the ids
            ' without the query string.
            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")

            Dim mMaster As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            ' This query string is passed to the header's menu and path methods, carrying the
            ' company, study and user forward.
            Dim ParametrosPaginaAnterior As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("IdEstudio") & "&idUsuario=" & Request("idUsuario")
            mMaster.CargarMenu("0404", 6, ParametrosPaginaAnterior, CInt(Request("IdEstudio")), idEmpresa)
            mMaster.RutaPagina("04040305", ParametrosPaginaAnterior)
            Permisos()
        End If
        ' This block runs on every request, postbacks included, so the click handlers always see
        ' the ids taken from the labels.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If
    End Sub

    Private Sub Permisos()
        Dim Usuario As New DaoUsuario
        ' Only the first row's idPerfil is read, so the lookup must return at least one row for
        ' this session user and company.
        Dim ds As DataSet = Usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim mi_perfil As Object = ds.Tables(0).Rows(0)("idPerfil")
        ' For the matching profiles both buttons are disabled. The comparisons run on an Object
        ' value, so Visual Basic resolves them at run time.
        If mi_perfil = Sesion.perfilEnum.Lider_del_equipo OrElse mi_perfil = 17 OrElse mi_perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse mi_perfil = 6 Then '14 administrador empresa
            btnAdicionarOtroTipo.Enabled = False
            btnAgregarTipo.Enabled = False
        End If

    End Sub

    Protected Sub btnAgregarTipo_Click(sender As Object, e As EventArgs) Handles btnAgregarTipo.Click
        ' Page.IsValid includes the result of cvDescripcionTipo_ServerValidate, so a description
        ' that is too long never reaches the service.
        If Page.IsValid Then
            Dim Tipolc As IConfiguracionElementoSGR
            Dim dsTipo As DsTipoRiesgo = New DsTipoRiesgo
            ' A one-row dataset is built with idTipoRiesgo 0, the company from the label and the
            ' typed description.
            dsTipo.TblTipoRiesgo.AddTblTipoRiesgoRow(dsTipo.TblTipoRiesgo.NewTblTipoRiesgoRow)
            dsTipo.TblTipoRiesgo(0).idTipoRiesgo = 0
            dsTipo.TblTipoRiesgo(0).idEmpresa = CInt(lblIdEmpresa.Text)
            dsTipo.TblTipoRiesgo(0).descripcionTipo = txtDescripcionTipo.Text

            Tipolc = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
            Try
                ' On success the add button is hidden and "add another" is shown. A business-logic
                ' exception shows its errors and restores the opposite state.
                Tipolc.GuardarTipoRiesgo(dsTipo)
                lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
                lblExito.Visible = True
                btnAgregarTipo.Visible = False
                btnAdicionarOtroTipo.Visible = True
            Catch ex As ExceptionLogicaNegocio
                ucErroresLN.Visible = True
                ucErroresLN.llenarErrores(ex)
                btnAgregarTipo.Visible = True
                btnAdicionarOtroTipo.Visible = False
            End Try
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim ConfiguracionEmpresaLN As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim sEmpresa As DsEmpresa = ConfiguracionEmpresaLN.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = sEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub btnAdicionarOtroTipo_Click(sender As Object, e As EventArgs) Handles btnAdicionarOtroTipo.Click
        Dim url As String = ""
        ' The optional mod parameter is carried over only when it is present and not empty.
        If Not String.IsNullOrEmpty(Request.Item("mod")) Then
            url = "&mod=" & Request.Item("mod")
        End If
        ' The redirect reloads this page with a fresh GET request under the same company and study
        ' ids, so the description box starts empty.
        Response.Redirect("EditarTipoRiesgo.aspx?IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & url)
    End Sub

    Protected Sub cvDescripcionTipo_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvDescripcionTipo.ServerValidate
        ' The error text is set on every validation, and the maximum length is put into the
        ' localized message.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionTipo.MaxLength)
        cvDescripcionTipo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDescripcionTipo.MaxLength)
    End Sub
End Class
