Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Autorizaciones

''' <summary>
''' Creates or edits one geographic zone of a company. The company and zone ids are read from the
''' query string on the first request and kept in lblIdEmpresa and lblIdZona, so the save handler
''' and redirects can use them after postbacks.
''' </summary>
Public Class EditarZona
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden on every request and shown again only when a save throws
        ' ExceptionLogicaNegocio.
        ucErroresLN.Visible = False

        ' The query string is read only on the first request; later postbacks rely on the labels
        ' keeping their view state.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                ' The id goes into a label first because CargarNombreEmpresa, Permisos, the save
                ' and the redirects all read it from there.
                lblIdEmpresa.Text = Request("IdEmpresa")

                CargarNombreEmpresa(lblIdEmpresa.Text)
            End If

            ' If "modulo" is present with any value, menu "0404" is used, the page path comes from
            ' the "id" parameter and the code field is hidden. Otherwise menu "0403" is used with
            ' a fixed path and the code field stays visible.
            If Not IsNothing(Request("modulo")) Then
                Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim rutaUrl As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0404", 8, rutaUrl, Request("idEstudio"), Request("IdEmpresa"))
                encabezado.RutaPagina(Request("id"), rutaUrl)
                lblCodigo.Visible = False
                txtCodigo.Visible = False
            Else
                Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim rutaUrl As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0403", 8, rutaUrl, Request("idEstudio"), lblIdEmpresa.Text)
                encabezado.RutaPagina("0403020104", rutaUrl)

            End If

            ' With IdZona the page edits an existing zone. Without it lblIdZona stays empty, and
            ' btnAgregar_Click then saves with idZona 0.
            If Not IsNothing(Request.Params("IdZona")) Then
                CargarZona(Request.Params("IdZona"))
                lblIdZona.Text = Request("IdZona")
            End If

            ' This runs after lblIdEmpresa is filled because the profile lookup is scoped to that
            ' company.
            Permisos() 'validación permisos nuevo menú

        End If
    End Sub

#Region "Permisos"
    Private Sub Permisos()
        Dim suPerm As DaoUsuario = New DaoUsuario()
        ' Looks up the profile of the session user within the company; only idPerfil from the
        ' first returned row is used.
        Dim ds As DataSet = suPerm.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim PerfilUsuario As Object = ds.Tables(0).Rows(0)("idPerfil")
        ' Leader, company manager and profiles 6 and 17 get both save buttons disabled. Consultor
        ' gets them enabled only when "modulo" is non-empty. Any other profile keeps the buttons'
        ' markup state.
        If PerfilUsuario = Sesion.perfilEnum.Lider_del_equipo OrElse PerfilUsuario = Sesion.perfilEnum.Gestor_de_empresa OrElse PerfilUsuario = 6 OrElse PerfilUsuario = 17 Then
            btnAgregarZona.Enabled = False
            btnAdicionarOtraZona.Enabled = False
        ElseIf PerfilUsuario = Sesion.perfilEnum.Consultor Then
            btnAgregarZona.Enabled = String.IsNullOrEmpty(Request("modulo")) = False
            btnAdicionarOtraZona.Enabled = String.IsNullOrEmpty(Request("modulo")) = False

        End If
    End Sub
#End Region

    ''' <summary>
    ''' The label text is converted implicitly to Integer when this is called, so a non-numeric
    ''' IdEmpresa throws there.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)

        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa

    End Sub

    Private Sub CargarZona(ByVal IdZona As Integer)
        Dim servicio As IConfiguracionEmpresa

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsZonaGeografica = servicio.CargarZona(IdZona)

        ' Only the first returned row is used. The code is optional, so txtCodigo is left
        ' unchanged when it is null.
        txtNombreZona.Text = ds.TblZonaGeografica(0).nombreZona

        If Not ds.TblZonaGeografica(0).IscodigoNull Then
            txtCodigo.Text = ds.TblZonaGeografica(0).codigo
        End If

    End Sub

    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarZona.Click

        ' Server validators, including the two length checks below, have run before this handler,
        ' so invalid input stops the save here.
        If Not Page.IsValid Then
            Return
        End If

        Dim servicio As IConfiguracionEmpresa

        Dim ds As New DsZonaGeografica
        ' Builds a one-row dataset for GuardarZona. An idZona of 0 marks a new zone; otherwise the
        ' existing id is taken from lblIdZona.
        ds.TblZonaGeografica.AddTblZonaGeograficaRow(ds.TblZonaGeografica.NewTblZonaGeograficaRow)

        If lblIdZona.Text <> "" Then
            ds.TblZonaGeografica(0).idZona = lblIdZona.Text
            ds.TblZonaGeografica(0).nombreZona = lblNombreZona.Text
        Else
            ds.TblZonaGeografica(0).idZona = 0
        End If

        ds.TblZonaGeografica(0).idEmpresa = lblIdEmpresa.Text
        ds.TblZonaGeografica(0).nombreZona = txtNombreZona.Text
        ds.TblZonaGeografica(0).codigo = txtCodigo.Text

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Try
            ' On success the save button is hidden and "add another" is shown. On a business error
            ' the reverse happens, so the user can correct the input and retry.
            servicio.GuardarZona(ds)
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAgregarZona.Visible = False
            btnAdicionarOtraZona.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarZona.Visible = True
            btnAdicionarOtraZona.Visible = False
        End Try

    End Sub

    Protected Sub btnAdicionarOtraZona_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtraZona.Click

        ' Reloads the page without IdZona, so the next save creates a new zone. The module
        ' parameters are carried over when present.
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarZona.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&modulo=AR&id=" & Request("id"))
            lblCodigo.Visible = False
            txtCodigo.Visible = False
        Else
            Response.Redirect("EditarZona.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

    Protected Sub cvNombreZona_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreZona.ServerValidate
        ' Validity depends on the text length compared with the control's MaxLength. The message
        ' is formatted with that limit, so a MaxLength of 50 puts 50 into the resource
        ' placeholder.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreZona.MaxLength)
        cvNombreZona.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreZona.MaxLength)
    End Sub

    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

End Class
