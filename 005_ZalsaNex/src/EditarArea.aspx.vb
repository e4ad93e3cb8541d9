Imports System.Web
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Comunes.Fabrica.Entidades
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Each instance field below is rebuilt on every request, so Page_Load copies the ids back from
''' hidden labels; those labels keep their text across postbacks through view state.
''' </summary>
Public Class EditarArea : Inherits BasePage

    Dim idArea As Integer
    Dim idPlanMejoramientoAmenaza As Integer
    Dim idAccionTratamiento As Integer
    Dim configuracionFuncionarios As Integer

#Region "METODOS"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control is hidden at the start of every request and shown again only when
        ' AgregarArea catches a business-logic exception.
        ucErroresLN.Visible = False
        ' Query-string values are read only on the first GET; postbacks rely on the labels filled
        ' here.
        If Not IsPostBack Then
            ' The company id is kept in lblIdEmpresa because permissions, zone loading, saving and
            ' redirects all read it from there rather than from the query string.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                CargarComboZona()
            End If
            ' With "modulo" present, the menu and breadcrumb carry the study id and use the "id"
            ' parameter, and the code field is hidden. Otherwise the menu is built without a
            ' study.
            If Not IsNothing(Request("modulo")) Then
                Dim encabezado As EncabezadoAudap = Me.Master
                Dim idReporte As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0404", 8, idReporte, Request("idEstudio"), Request("IdEmpresa"))
                encabezado.RutaPagina(Request("id"), idReporte)
                lblCodigo.Visible = False
                txtCodigo.Visible = False
            Else
                Dim encabezado As EncabezadoAudap = Me.Master
                Dim idReporte As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0403", 8, idReporte, 0, lblIdEmpresa.Text)
                encabezado.RutaPagina("0403020105", idReporte)
            End If

            ' An IdArea parameter puts the page in edit mode: the zone list is loaded and the
            ' stored area fills the form.
            If Not IsNothing(Request.Params("IdArea")) Then
                idArea = Request.Params("IdArea")
                CargarComboZona()
                CargarArea(idArea)
            End If

            If Not IsNothing(Request("IdPlanMejoramientoAmenaza")) Then
                idPlanMejoramientoAmenaza = Request("IdPlanMejoramientoAmenaza")
            End If
            If Not IsNothing(Request("IdAccionTratamiento")) Then
                idAccionTratamiento = Request("IdAccionTratamiento")
            End If

            If Not IsNothing(Request("ConfiguracionFuncionarios")) Then
                configuracionFuncionarios = Request("ConfiguracionFuncionarios")
                lblConfiguracionFuncionarios.Text = configuracionFuncionarios
            End If
            ' An absent parameter leaves these labels empty. AgregarArea treats an empty lblIdArea
            ' as an insert.
            lblIdArea.Text = Request.Params("IdArea")
            lblIdPlanMejoramientoAmenaza.Text = Request("IdPlanMejoramientoAmenaza")

            Permisos()
        End If

        ' The labels are copied back into the integer fields through implicit string-to-Integer
        ' conversion; for example, label text "15" becomes 15.
        If lblIdArea.Text <> "" Then
            idArea = lblIdArea.Text
        End If
        If lblIdPlanMejoramientoAmenaza.Text <> "" Then
            idPlanMejoramientoAmenaza = lblIdPlanMejoramientoAmenaza.Text
        End If
        If lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = lblConfiguracionFuncionarios.Text
        End If
    End Sub

    'Inhabilita los botones de esta pagina dependiendo del perfil y modulo del usuario
    Private Sub Permisos()
        ' The profile comes from the first row of the profile query for the session user and the
        ' current company, so that query must return at least one row.
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsUsuario As DataSet
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        dsUsuario = daoUsuario.PerfilUsuario(sesion.IdUsuario, lblIdEmpresa.Text, 0)
        Dim idPerfil = dsUsuario.Tables(0).Rows(0).Item("idPerfil")

        ' The listed profiles can never add areas from this page. Consultants can add only when
        ' the "modulo" parameter is non-empty. Any other profile keeps the buttons as the markup
        ' defines them.
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            btnAgregarArea.Enabled = False
            btnAdicionarOtraArea.Enabled = False
        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then
            btnAgregarArea.Enabled = String.IsNullOrEmpty((Request("modulo"))) = False
            btnAdicionarOtraArea.Enabled = String.IsNullOrEmpty((Request("modulo"))) = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the first row returned for IdArea. The radio lists are set to the string
    ''' values "True" and "False" so that AgregarArea can compare them with Boolean.TrueString.
    ''' </summary>
    Private Sub CargarArea(ByVal IdArea As Integer)
        rblTipoArea.Visible = True
        rfvTipoArea.Visible = True
        lblTipoAreaNombre.Visible = False
        Dim configuracionEmpresaServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsArea As DsAreaOrganizacional = configuracionEmpresaServicio.CargarAreaOrganizacional(IdArea)
        Dim resSel As String = Boolean.TrueString
        If dsArea.TblAreaOrganizacional(0).interna Then
            rblTipoArea.SelectedValue = Boolean.TrueString
            lblTipoAreaNombre.Visible = False
        Else
            rblTipoArea.SelectedValue = Boolean.FalseString
            lblTipoAreaNombre.Visible = False
        End If
        lblTipoAreaNombre.Visible = True
        txtNombreArea.Text = dsArea.TblAreaOrganizacional(0).nombreArea
        txtDescripcionArea.Text = dsArea.TblAreaOrganizacional(0).descripcionArea

        ' A stored code is shown but locked. AgregarArea still sends txtCodigo.Text, so the saved
        ' code stays unchanged.
        If Not dsArea.TblAreaOrganizacional(0).IscodigoNull Then
            txtCodigo.Text = dsArea.TblAreaOrganizacional(0).codigo
            txtCodigo.Enabled = False
        End If

        ' When the area already has offices, the choice is shown as a label and its validator is
        ' turned off. The radio value is still set to "True" so that AgregarArea reads the same
        ' answer on save. Otherwise the radio list is shown and the answer is required.
        If dsArea.TblAreaOrganizacional(0).tieneOficinas = Boolean.TrueString Then
            lblTieneOficinas.Text = True
            lblTieneOficina.Visible = True
            rblTieneOficinas.Visible = False
            rfvSeleccionTieneOficina.Enabled = False
            rblTieneOficinas.SelectedValue = Boolean.TrueString
        Else
            lblTieneOficinas.Text = False
            lblTieneOficina.Visible = False
            rblTieneOficinas.Visible = True
            rfvSeleccionTieneOficina.Enabled = True
            rblTieneOficinas.SelectedValue = Boolean.FalseString
        End If
       
    End Sub

    ''' <summary>
    ''' Binds the company's zones, showing the zone name and using the zone id as the value. The
    ''' empty entry is added after DataBind, since binding rebuilds the item list.
    ''' </summary>
    Private Sub CargarComboZona()
        Dim configuracionEmpresaServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsZonaGeografica = configuracionEmpresaServicio.ConsultarZonas(lblIdEmpresa.Text)
        drpZona.DataSource = ds
        drpZona.DataTextField = ds.TblZonaGeografica.nombreZonaColumn.ColumnName
        drpZona.DataValueField = ds.TblZonaGeografica.idZonaColumn.ColumnName
        drpZona.DataBind()
        WebCambios.adicionaVacioADropDown(drpZona)
    End Sub

#End Region

#Region "CONTROLES"

    ''' <summary>
    ''' Agrega el área a la BD.
    ''' </summary>
    ''' <param name="sender">Objeto que desencadena el evento btnAgregarArea_Click.</param>
    ''' <param name="e">Parámetro que contiene información del evento.</param>
    Protected Sub btnAgregarArea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarArea.Click
        ' The id is saved only when every validator, including the server-side length checks, has
        ' passed. A failed save stores 0.
        If Page.IsValid Then
            idArea = AgregarArea()
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-row dataset and hands it to the service, which returns the area id. A non-empty
    ''' lblIdArea sends the existing id (update); an empty one sends 0 (insert).
    ''' </summary>
    Private Function AgregarArea() As Integer
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim idUsuario As Integer = 0
        idUsuario = sesion.IdUsuario
        Dim resSel As String = Boolean.TrueString
        Dim dsAreas As New DsAreaOrganizacional
        dsAreas.TblAreaOrganizacional.AddTblAreaOrganizacionalRow(dsAreas.TblAreaOrganizacional.NewTblAreaOrganizacionalRow)

        If lblIdArea.Text <> "" Then 'ACTUALIZAR
            dsAreas.TblAreaOrganizacional(0).idArea = lblIdArea.Text
            ' On update, the area type is always assigned: any value other than "True", including
            ' no selection, saves as not internal.
            If rblTipoArea.SelectedValue = Boolean.TrueString Then
                dsAreas.TblAreaOrganizacional(0).interna = True
            Else
                dsAreas.TblAreaOrganizacional(0).interna = False
            End If
            ' On update, a selection other than "True" compares against resSel, which is also
            ' "True", so it saves False. With nothing selected, the column is left unassigned. The
            ' zone is not written on the update path.
            If rblTieneOficinas.SelectedValue = Boolean.TrueString Then
                dsAreas.TblAreaOrganizacional(0).tieneOficinas = True
            ElseIf rblTieneOficinas.SelectedIndex > -1 Then
                If rblTieneOficinas.SelectedValue = resSel Then
                    dsAreas.TblAreaOrganizacional(0).tieneOficinas = True
                Else
                    dsAreas.TblAreaOrganizacional(0).tieneOficinas = False
                End If
            End If
        Else 'INSERTAR
            dsAreas.TblAreaOrganizacional(0).idArea = 0
            ' On insert, the area type is written only when an option is chosen, which the type
            ' validator requires.
            If rblTipoArea.SelectedIndex > -1 Then
                If rblTipoArea.SelectedValue = resSel Then
                    dsAreas.TblAreaOrganizacional(0).interna = True
                Else
                    dsAreas.TblAreaOrganizacional(0).interna = False
                End If
            End If
            If rblTieneOficinas.SelectedIndex > -1 Then
                If rblTieneOficinas.SelectedValue = resSel Then
                    dsAreas.TblAreaOrganizacional(0).tieneOficinas = True
                Else
                    dsAreas.TblAreaOrganizacional(0).tieneOficinas = False
                    ' A zone is recorded only for areas without offices. A blank selection stores
                    ' 0; for example, a selected value "7" stores 7.
                    If drpZona.SelectedIndex > -1 Then
                        If drpZona.SelectedValue.Trim <> "" Then
                            dsAreas.TblAreaOrganizacional(0).idZona = CInt(drpZona.SelectedValue)
                        Else
                            dsAreas.TblAreaOrganizacional(0).idZona = 0
                        End If
                    End If
                End If
            End If
        End If
        dsAreas.TblAreaOrganizacional(0).idEmpresa = lblIdEmpresa.Text
        dsAreas.TblAreaOrganizacional(0).nombreArea = txtNombreArea.Text
        dsAreas.TblAreaOrganizacional(0).descripcionArea = txtDescripcionArea.Text
        dsAreas.TblAreaOrganizacional(0).codigo = txtCodigo.Text
        dsAreas.TblAreaOrganizacional(0).idUsuario = idUsuario
        Dim configuracionEmpresaServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Try

            ' Storing the returned id in lblIdArea means a later postback updates this area
            ' instead of inserting it again. The add button is then disabled and "add another" is
            ' offered.
            idArea = configuracionEmpresaServicio.GuardarAreaOrganizacional(dsAreas)
            lblIdArea.Text = idArea
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAgregarArea.Enabled = False
            btnAdicionarOtraArea.Enabled = True
            btnAdicionarOtraArea.Visible = True
            Return idArea

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarArea.Enabled = True
            btnAdicionarOtraArea.Enabled = False
            btnAdicionarOtraArea.Visible = False
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Shows the company name from the first row returned for the given id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresaServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configuracionEmpresaServicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub cvDescripcionArea_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionArea.ServerValidate
        ' Validity depends on the helper's comparison of the entered length with the box's
        ' MaxLength. The message is rebuilt from the "lblMaximoCaracter" resource with MaxLength
        ' as its argument.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, CInt(txtDescripcionArea.MaxLength))
        cvDescripcionArea.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionArea.MaxLength)
    End Sub

    Protected Sub cvNombreArea_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreArea.ServerValidate
        ' Same length rule as the description, checked against the name box's MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, CInt(txtNombreArea.MaxLength))
        cvNombreArea.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreArea.MaxLength)
    End Sub

    Protected Sub rblTieneOficinas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rblTieneOficinas.SelectedIndexChanged
        ' The selected value is "True" or "False", so CBool converts it directly. Choosing "False"
        ' shows the zone row and makes the zone required. Choosing "True" hides it only on insert;
        ' in edit mode the row is left as it is.
        If Not CBool(rblTieneOficinas.SelectedValue) Then
            trZona.Visible = True
            rfvSeleccionZona.Enabled = True
        ElseIf lblIdArea.Text = "" Then
            trZona.Visible = False
            rfvSeleccionZona.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the page without IdArea so that the next load starts a blank insert. The plan id
    ''' takes precedence over the staff-configuration flag, and "modulo" decides whether the study
    ''' and "id" parameters are carried.
    ''' </summary>
    Protected Sub btnAdicionarOtraArea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtraArea.Click
        If lblIdPlanMejoramientoAmenaza.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then
                Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & Request("idEstudio") & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & idAccionTratamiento & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
            Else
                Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & idAccionTratamiento & "&idUsuario=" & Request("idUsuario"))
            End If
        ElseIf lblConfiguracionFuncionarios.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then
                Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & Request("idEstudio") & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
            Else
                Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
        ' Response.Redirect ends the request, so this redirect is reached only when neither label
        ' above holds a value.
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
        Else
            Response.Redirect("EditarArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

#End Region

End Class
