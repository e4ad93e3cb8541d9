Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl

Public Class EditarModeloRiesgo
    Inherits BasePage

    ''' <summary>
    ''' Page-level fields are rebuilt on each request: the first GET fills them from the query
    ''' string, and later requests refill them from the hidden ID labels at the end of Page_Load.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idCategoria As Integer
    Dim idModeloRiesgo As Integer


    ''' <summary>
    ''' On the first GET, the IDs come from the query string and are copied into labels, which keep
    ''' them across postbacks. For example, ?IdEmpresa=12 with no IdModeloRiesgo gives labels "12",
    ''' "0" and "0".
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request.Params("IdModeloRiesgo")) Then
                idModeloRiesgo = CInt(Request.Params("IdModeloRiesgo"))
                CargarModeloRiesgoPorIdModelo(idModeloRiesgo)
            End If
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
            End If
            If Not IsNothing(Request.Params("IdCategoria")) Then
                idCategoria = CInt(Request.Params("IdCategoria"))
            End If

            lblIdEmpresa.Text = idEmpresa
            lblIdCategoria.Text = idCategoria
            lblIdModRiesgo.Text = idModeloRiesgo

            Dim encabezado As EncabezadoAudap

            encabezado = CType(Me.Master, EncabezadoAudap)
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            ' A request without "mod" gets the "0403" menu and path. With mod=ar it gets the
            ' "0404" menu, and any other mod value passes empty codes.
            If (String.IsNullOrEmpty(Request("mod"))) Then
                encabezado.CargarMenu("0403", 8, parametros, 0, CInt(Request("idEmpresa")))
                encabezado.RutaPagina("0403020202", parametros)
            Else
                encabezado.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, parametros, Request("idEstudio"), Request("idEmpresa"))
                encabezado.RutaPagina(IIf(Request("mod") = "ar", "04040301", ""), parametros)
            End If

            Permisos()

        End If

        ' This runs on every request, including postbacks, so that click handlers such as
        ' btnAdicionarOtroModelo_Click see the IDs kept in the labels.
        If lblIdCategoria.Text <> "" Then
            idCategoria = CInt(lblIdCategoria.Text)
        End If
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdModRiesgo.Text <> "" Then
            idModeloRiesgo = CInt(lblIdModRiesgo.Text)
        End If

    End Sub

    ''' <summary>
    ''' The user's profile for this company is read from the first row of the first table, so the
    ''' query must return at least one row. The session must also hold a Sesion object.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim perfil = ds.Tables(0).Rows(0)("idPerfil")
        ' perfil is an untyped Object, so these comparisons are late-bound. A match with any
        ' listed profile disables both buttons, which makes the page read-only.
        Dim lectura As Boolean = perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17
        If lectura Then
            btnAgregarModelo.Enabled = False
            btnAdicionarOtroModelo.Enabled = False
        End If
    End Sub

    Private Function obtenerDatosEmpresa(ByVal idEstudio As Integer)
        Dim estudio As LogicaNegocio.DsEstudio
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno

        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = servicio.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = estudio.TblEstudio(0).idEmpresa
        Return lblIdEmpresa.Text
    End Function

    ''' <summary>
    ''' Fills the edit boxes from the first row returned for the model.
    ''' </summary>
    Private Sub CargarModeloRiesgoPorIdModelo(ByVal idModelo As Integer)
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As LogicaNegocio.DsModRiesgo
        ds = servicio.CargarModeloRiesgoPorIdModelo(idModelo)
        txtNombreModelo.Text = ds.TblModRiesgo(0).nombreModalidad
        txtDescripcionModelo.Text = ds.TblModRiesgo(0).descripcionModalidad
        Try
            ' The typed row throws if a null column is read directly, so the code is copied only
            ' when present.
            If Not ds.TblModRiesgo(0).IscodigoNull Then
                txtCodigo.Text = ds.TblModRiesgo(0).codigo
            End If

        Catch ex As Exception

        End Try
    End Sub


    Protected Sub btnAgregarModelo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarModelo.Click
        ' Server validators run before this click handler, so IsValid reflects the three
        ' ServerValidate handlers below.
        If Page.IsValid Then
            AgregarModelo()
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-row dataset from the form. idModRiesgo carries the existing model ID, or 0 for
    ''' a new model.
    ''' </summary>
    Private Sub AgregarModelo()
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        Dim ds As New LogicaNegocio.DsModRiesgo

        ds.TblModRiesgo.AddTblModRiesgoRow(ds.TblModRiesgo.NewTblModRiesgoRow)
        ' After the first load this label always holds a number, because an absent IdModeloRiesgo
        ' is written as "0". A new model therefore reaches the service with idModRiesgo 0.
        If lblIdModRiesgo.Text <> "" Then
            ds.TblModRiesgo(0).idModRiesgo = CInt(lblIdModRiesgo.Text)
        Else
            ds.TblModRiesgo(0).idModRiesgo = 0
        End If

        ds.TblModRiesgo(0).idEmpresa = CInt(lblIdEmpresa.Text)
        ds.TblModRiesgo(0).nombreModalidad = txtNombreModelo.Text
        ds.TblModRiesgo(0).descripcionModalidad = txtDescripcionModelo.Text
        ds.TblModRiesgo(0).codigo = txtCodigo.Text
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR)

        Try
            ' On success, the save button is hidden and "add another" is shown. Only
            ' ExceptionLogicaNegocio is caught and shown in the error control; any other exception
            ' propagates.
            servicio.GuardarModeloRiesgo(ds)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAgregarModelo.Visible = False
            btnAdicionarOtroModelo.Visible = True
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarModelo.Visible = True
            btnAdicionarOtroModelo.Visible = False
        End Try
    End Sub

    Private Sub CargarNombreEmpresa(ByVal empresaId As Integer)
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As LogicaNegocio.DsEmpresa
        ds = servicio.CargarEmpresa(empresaId)
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Redirecting without IdModeloRiesgo reloads the page with empty boxes and model ID 0. Adding
    ''' mod=ar selects the "0404" menu on the next load.
    ''' </summary>
    Protected Sub btnAdicionarOtroModelo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroModelo.Click
        'limpiar los controles
        If lblIdCategoria.Text <> "" AndAlso lblIdCategoria.Text <> "0" Then
            ' Response.Redirect with one argument ends the response, so the second redirect runs
            ' only when no category, or category "0", is stored.
            Response.Redirect("EditarModeloRiesgo.aspx?IdEmpresa=" & idEmpresa & "&IdCategoria=" & idCategoria & "&idUsuario=" & Request("idUsuario") & "&mod=ar")
        End If
        Response.Redirect("EditarModeloRiesgo.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario") & "&mod=ar")

    End Sub

    ''' <summary>
    ''' Fails when the submitted description is longer than the box's MaxLength. The message text is
    ''' set only in that case.
    ''' </summary>
    Protected Sub cvDescripcionModelo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionModelo.ServerValidate

        Dim longitud As Integer = args.Value.Length
        If longitud > txtDescripcionModelo.MaxLength Then
            args.IsValid = False
            cvDescripcionModelo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionModelo.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    Protected Sub cvNombreModelo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreModelo.ServerValidate
        ' The validity test is delegated to WebCambios.NumeroCaracteresEsValido. The message is
        ' set every time but is displayed only when IsValid is False.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreModelo.MaxLength)
        cvNombreModelo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreModelo.MaxLength)
    End Sub

    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        ' Applies the same length rule and message to the code box, using txtCodigo.MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

End Class
