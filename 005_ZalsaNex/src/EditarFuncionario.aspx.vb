Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Creates or edits one employee of a company, choosing an area and then a position in two linked
''' dropdowns, and lists the employee's email addresses in a grid. On first load, Page_Load reads
''' the company id, employee id, "modulo" and ConfiguracionFuncionarios from the query string, fills
''' the controls through the IConfiguracionEmpresa service obtained from LocalizadorServicios, and
''' stores the ids in labels. On every request the page fields are rebuilt from those labels, so the
''' click handlers that run later see the saved values. When "modulo" is present, a different menu
''' and breadcrumb are loaded, and every redirect passes modulo=AR plus the id and idEstudio
''' parameters. Saving sends a one-row employee dataset, plus an optional email, and switches the
''' form into edit mode. Editing or adding an email goes to EditarCorreo.aspx, while deleting an
''' email, modifying or adding another employee reloads this page.
''' </summary>
Public Class EditarFuncionario
    Inherits BasePage
    Dim idCargo As Integer
    ''' <summary>
    ''' Page fields are not kept between requests; idFuncionario and configuracionFuncionarios are
    ''' restored from lblIdFuncionario and lblConfiguracionFuncionarios at the end of Page_Load on
    ''' every request.
    ''' </summary>
    Dim idFuncionario As Integer
    Dim configuracionFuncionarios As Integer
   

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Hidden on every request; only the catch blocks of the handlers that run afterwards in
        ' the same request show it again.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            ' lblIdEmpresa keeps the company id for postbacks; the later CInt(lblIdEmpresa.Text)
            ' calls and the service lookups depend on it being set here.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                Me.CargarNombreEmpresa(lblIdEmpresa.Text)

                Me.CargarCombos()
                ' The email box is shown by default for a new employee, so the first address can
                ' be saved together with the employee; lines further down hide it again when an
                ' existing employee is loaded.
                txtCorreo.Visible = True
            End If
            Dim maestro As EncabezadoAudap
            Dim rutaNombres As String

            ' With "modulo", the menu is built with the study id and the breadcrumb comes from the
            ' "id" parameter, and the code field is hidden; without it, study 0 and a fixed
            ' breadcrumb code are used.
            If Not IsNothing(Request("modulo")) Then
                maestro = CType(Me.Master, EncabezadoAudap)
                rutaNombres = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

                maestro.CargarMenu("0404", 8, rutaNombres, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
                maestro.RutaPagina(Request("id"), rutaNombres)
                lblCodigo.Visible = False
                txtCodigo.Visible = False
            Else

                Dim maestro1 As EncabezadoAudap
                maestro1 = CType(Me.Master, EncabezadoAudap)
                Dim rutaNombres1 As String
                rutaNombres1 = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                maestro1.CargarMenu("0403", 8, rutaNombres1, 0, CInt(lblIdEmpresa.Text))
                maestro1.RutaPagina("0403020107", rutaNombres1)
            End If

            If Not IsNothing(Request.Params("IdFuncionario")) Then
                idFuncionario = Request("IdFuncionario")
                Me.CargarFuncionario(Request.Params("IdFuncionario"))
                Me.LlenarDatosCorreo(Request("IdFuncionario"))
                ' An existing employee's addresses are managed through the grid and btnCorreo, so
                ' the inline email box is hidden.
                txtCorreo.Visible = False
                btnCorreo.Visible = True

            End If
            If Not IsNothing(Request.Params("ConfiguracionFuncionarios")) Then
                configuracionFuncionarios = Request("ConfiguracionFuncionarios")
                lblConfiguracionFuncionarios.Text = Request("ConfiguracionFuncionarios")
            End If

            ' For a new employee this stores "0", not an empty string, so btnAceptar_Click sends
            ' idFuncionario 0 and btnCorreo_Click sees 0.
            lblIdFuncionario.Text = idFuncionario
            ' Runs last so its Enabled settings are not overridden by the loading steps above; it
            ' only runs on first load, and the button state is kept for postbacks.
            Me.Permisos()
        End If
        ' Runs on every request, postbacks included, so the click handlers see the id that
        ' btnAceptar_Click may have written to the label on an earlier postback.
        If lblIdFuncionario.Text <> "" Then
            idFuncionario = lblIdFuncionario.Text
        End If
        If lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = lblConfiguracionFuncionarios.Text
        End If


    End Sub

    ''' <summary>
    ''' Enables or disables the four action buttons from the current user's profile in this company;
    ''' profiles not tested here leave the buttons as the markup defines them.
    ''' </summary>
    Private Sub Permisos()

        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

        Dim datos As DataSet
        datos = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)


        ' Reads only the first row, so the profile query is expected to return at least one row
        ' for this user and company.
        Dim codigoPerfil = datos.Tables(0).Rows(0)("idPerfil")

        ' These profiles get a read-only form: saving, adding, email and modify are all disabled.
        If codigoPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse codigoPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse codigoPerfil = 6 OrElse codigoPerfil = 17 Then

            btnAceptar.Enabled = False
            btnAdicionarOtro.Enabled = False
            btnCorreo.Enabled = False
            btnModificar.Enabled = False

        ElseIf codigoPerfil = Sesion.perfilEnum.Consultor Then
            ' A consultant can act only when the page was opened with a non-empty "modulo"
            ' parameter.
            btnAceptar.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
            btnAdicionarOtro.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
            btnCorreo.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
            btnModificar.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
        End If

    End Sub

    ''' <summary>
    ''' Receives lblIdEmpresa.Text converted implicitly to Integer and shows the company name from
    ''' the first row of the result.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim dsEmpresa As DsEmpresa

        Dim configuracionServicio As IConfiguracionEmpresa
        configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        dsEmpresa = configuracionServicio.CargarEmpresa(IdEmpresa)
        lblNombreE.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Fills the area dropdown with all areas of the company; the position dropdown is filled later
    ''' by cargarCargo once an area is chosen.
    ''' </summary>
    Private Sub CargarCombos()

        Dim dsAreasOrganizacional As DsAreaOrganizacional
        Dim configuracionServicio As IConfiguracionEmpresa
        configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        dsAreasOrganizacional = configuracionServicio.ConsultarAreas(lblIdEmpresa.Text)
        drpDepenedencia.DataSource = dsAreasOrganizacional
        drpDepenedencia.DataTextField = dsAreasOrganizacional.TblAreaOrganizacional.nombreAreaColumn.ColumnName
        drpDepenedencia.DataValueField = dsAreasOrganizacional.TblAreaOrganizacional.idAreaColumn.ColumnName
        drpDepenedencia.DataBind()
        ' Called after DataBind, because a later DataBind would rebuild the item list and replace
        ' whatever this helper adds.
        WebCambios.adicionaVacioADropDown(drpDepenedencia)

    End Sub

    ''' <summary>
    ''' Shows the employee's email grid, or a message when there is none. With exactly one row the
    ''' delete link is hidden so the only address cannot be removed; with several rows only row 0's
    ''' link is set visible and the other rows keep the template's setting. Example: 1 address, link
    ''' hidden; 3 addresses, row 0 link shown.
    ''' </summary>
    Private Sub LlenarDatosCorreo(ByVal idFuncionario As Integer)

        Dim configuracionServicio As IConfiguracionEmpresa
        configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim DataSet As DataSet = configuracionServicio.ConsultarCorreos(idFuncionario)

        If DataSet.Tables(0).Rows.Count() <= 0 Then
            gvListaCorreos.Visible = False
            lblMensCorreo.Text = String.Format(GetLocalResourceObject("lblCorreo"))
            lblMensCorreo.Visible = True
        Else

            gvListaCorreos.DataSource = DataSet
            gvListaCorreos.DataBind()
            If gvListaCorreos.Rows.Count = 1 Then
                CType(gvListaCorreos.Rows(0).FindControl("lnkEliminar"), LinkButton).Visible = False
            Else
                CType(gvListaCorreos.Rows(0).FindControl("lnkEliminar"), LinkButton).Visible = True
            End If


            gvListaCorreos.Visible = True
            lblMensCorreo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Loads name and code from the first row, then looks up the position to find its area, selects
    ''' that area, reloads the positions of that area and only then selects the position, because
    ''' drpCargo holds only positions of the selected area.
    ''' </summary>
    Private Sub CargarFuncionario(ByVal IdFuncionario As Integer)

        Dim configuracionServicio As IConfiguracionEmpresa
        configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim DsFuncionario As DsFuncionario
        DsFuncionario = configuracionServicio.ConsultarFuncionario(IdFuncionario)
        txtFuncionario.Text = DsFuncionario.TblFuncionario(0).nombreFuncionario
        ' The code column can be null in the data; txtCodigo is then left empty.
        If Not DsFuncionario.TblFuncionario(0).IscodigoNull Then txtCodigo.Text = DsFuncionario.TblFuncionario(0).codigo
        Dim dsCreoCargo As DsCargo
        dsCreoCargo = Me.cargarCargoporid(DsFuncionario.TblFuncionario(0).idCargo)

        ' Any exception in the selection chain, such as a value not present in a list, is caught
        ' and ignored, leaving the dropdowns without that selection.
        Try

            drpDepenedencia.SelectedValue = CType(dsCreoCargo.TblCargo(0).idArea, String)
            Me.cargarCargo()
            drpCargo.SelectedValue = CType(DsFuncionario.TblFuncionario(0).idCargo, String)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles area changes and is also called directly by CargarFuncionario. An empty area value
    ''' skips the query. An area with no positions leaves drpCargo with whatever items it already
    ''' had.
    ''' </summary>
    Protected Sub cargarCargo() Handles drpDepenedencia.SelectedIndexChanged
        Dim configuracionServicio As IConfiguracionEmpresa
        configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsCargos As DsCargo
        Dim codigoArea As Object = Me.drpDepenedencia.SelectedValue
        ' codigoArea is an Object, so this comparison with "" is resolved at run time as a string
        ' comparison.
        If codigoArea <> "" Then
            dsCargos = configuracionServicio.ConsultarCargoPoridArea(codigoArea)

            If dsCargos.Tables(0).Rows.Count > 0 Then
                drpCargo.DataSource = dsCargos
                drpCargo.DataTextField = dsCargos.TblCargo.nombreCargoColumn.ColumnName
                drpCargo.DataValueField = dsCargos.TblCargo.idCargoColumn.ColumnName
                drpCargo.DataBind()
                WebCambios.adicionaVacioADropDown(drpCargo)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Returns the position dataset for one id; CargarFuncionario reads idArea from its first row.
    ''' </summary>
    Protected Function cargarCargoporid(ByVal idCargo As Integer) As DsCargo
        Dim configuracionServicio As IConfiguracionEmpresa
        configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsCargos As DsCargo
        dsCargos = configuracionServicio.CargarCargo(idCargo)
        Return dsCargos

    End Function

    ''' <summary>
    ''' The custom validators below run as part of Page.IsValid, so a name, code or email longer
    ''' than its MaxLength stops the save here.
    ''' </summary>
    Protected Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not Page.IsValid Then Exit Sub

        Dim _dsFuncionario As New DsFuncionario
        _dsFuncionario.TblFuncionario.AddTblFuncionarioRow(_dsFuncionario.TblFuncionario.NewTblFuncionarioRow)

        ' For a new employee the label holds "0" (see Page_Load), so id 0 is sent; the service's
        ' result is written back to the label further down.
        If lblIdFuncionario.Text <> "" Then
            _dsFuncionario.TblFuncionario(0).idFuncionario = lblIdFuncionario.Text
        Else
            _dsFuncionario.TblFuncionario(0).idFuncionario = 0
        End If

        If lblIdCargo.Text <> "" Then
            _dsFuncionario.TblFuncionario(0).idCargo = drpCargo.SelectedValue
        End If

        _dsFuncionario.TblFuncionario(0).idEmpresa = CInt(lblIdEmpresa.Text)
        ' The position always comes from drpCargo here and is converted with CInt, whatever the
        ' lblIdCargo check above did.
        _dsFuncionario.TblFuncionario(0).idCargo = CInt(drpCargo.SelectedValue)
        _dsFuncionario.TblFuncionario(0).nombreFuncionario = txtFuncionario.Text
        _dsFuncionario.TblFuncionario(0).codigo = txtCodigo.Text

        Dim _dsCorreo As New DsCorreo
        ' An email row is added only when the box has text; otherwise an empty DsCorreo is passed.
        ' The box is visible only for a new employee, where idFuncionario is 0.
        If txtCorreo.Text <> "" Then

            _dsCorreo.TblCorreo.AddTblCorreoRow(_dsCorreo.TblCorreo.NewTblCorreoRow)

            If lblIdCorreo.Text <> "" Then
                _dsCorreo.TblCorreo(0).idCorreo = lblIdCorreo.Text
            Else
                _dsCorreo.TblCorreo(0).idCorreo = 0
            End If

            _dsCorreo.TblCorreo(0).idFuncionario = idFuncionario
            _dsCorreo.TblCorreo(0).direccionCorreo = txtCorreo.Text

        End If

        Dim configuracionService As IConfiguracionEmpresa
        configuracionService = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Try
            ' The service's return value becomes the employee id in the label, so later postbacks
            ' (btnModificar, btnCorreo) use the saved id.
            lblIdFuncionario.Text = configuracionService.GuardarFuncionario(_dsFuncionario, _dsCorreo)

            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

            ' After a successful save the form switches to edit mode: the inline email box gives
            ' way to btnCorreo and the grid is reloaded with the saved id.
            btnModificar.Visible = True
            btnAceptar.Visible = False
            txtCorreo.Visible = False
            btnCorreo.Visible = True
            LlenarDatosCorreo(CInt(lblIdFuncionario.Text))

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAceptar.Visible = True
        End Try

    End Sub

    Protected Sub gvListaCorreos_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaCorreos.RowCommand

        Dim idCorreo As Integer
        ' The employee id comes from the query string, not from lblIdFuncionario; it is used to
        ' reload this page after a delete.
        Dim idFuncino As Integer = Request("IdFuncionario")
        Try

            If e.CommandName = "EDITAR" Then

                idCorreo = CInt(e.CommandArgument)
                ' Response.Redirect ends the request, so the redirects further down run only when
                ' lblConfiguracionFuncionarios is empty.
                If lblConfiguracionFuncionarios.Text <> "" Then


                    If Not IsNothing(Request("modulo")) Then
                        Response.Redirect("EditarCorreo.aspx?IdCorreo=" & CStr(idCorreo) & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & _
                                                  "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))

                    Else

                        Response.Redirect("EditarCorreo.aspx?IdCorreo=" & CStr(idCorreo) & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
                    End If

                End If

                If Not IsNothing(Request("modulo")) Then

                    Response.Redirect("EditarCorreo.aspx?IdCorreo=" & CStr(idCorreo) & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Exit Sub

                Else


                    Response.Redirect("EditarCorreo.aspx?IdCorreo=" & CStr(idCorreo) & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                    Exit Sub
                End If

            End If

            ' Deletes the address, then reloads this page for the same employee so the grid and
            ' the delete-link rule are rebuilt from fresh data.
            If e.CommandName = "ELIMINAR" Then

                idCorreo = CInt(e.CommandArgument)
                Dim configuracionServicio As IConfiguracionEmpresa
                configuracionServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

                configuracionServicio.EliminarCorreo(idCorreo)

                If lblConfiguracionFuncionarios.Text <> "" Then

                    If Not IsNothing(Request("modulo")) Then

                        Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & idFuncino & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                    Else

                        Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & idFuncino & "&IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))

                    End If
                End If

                If Not IsNothing(Request("modulo")) Then

                    Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & idFuncino & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("EditarFuncionario.aspx?IdFuncionario=" & idFuncino & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                End If

            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens EditarCorreo.aspx to add an address for this employee. The first redirect ends the
    ''' request when ConfiguracionFuncionarios is set; otherwise the redirect happens only when
    ''' idFuncionario is non-zero. When both are empty or zero, the click does nothing.
    ''' </summary>
    Protected Sub btnCorreo_Click(sender As Object, e As EventArgs) Handles btnCorreo.Click

        If lblConfiguracionFuncionarios.Text <> "" Then


            If Not IsNothing(Request("modulo")) Then


                Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") _
                                  & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            Else
                Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If



        If idFuncionario <> 0 Then


            If Not IsNothing(Request("modulo")) Then

                Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&idUsuario=" & Request("idUsuario") _
                                  & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            Else

                Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&idUsuario=" & Request("idUsuario"))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reloads this page with IdFuncionario, so Page_Load loads the employee from the service again
    ''' in edit mode; idFuncionario comes from the label and, after a first save, holds the id
    ''' returned by GuardarFuncionario.
    ''' </summary>
    Protected Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        If lblConfiguracionFuncionarios.Text <> "" Then


            If Not IsNothing(Request("modulo")) Then

                Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") _
                                  & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            Else

                Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If


        If Not IsNothing(Request("modulo")) Then


            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&idUsuario=" & Request("idUsuario") _
                             & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
        Else

            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & CStr(idFuncionario) & "&idUsuario=" & Request("idUsuario"))

        End If


    End Sub
    ''' <summary>
    ''' Reloads the page without IdFuncionario, giving an empty form for a new employee in the same
    ''' company; ConfiguracionFuncionarios is not passed on.
    ''' </summary>
    Protected Sub btnAdicionarOtro_Click(sender As Object, e As EventArgs) Handles btnAdicionarOtro.Click
        If Not IsNothing(Request("modulo")) Then

            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
        Else

            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

        End If
    End Sub
    ''' <summary>
    ''' Length check against the textbox's MaxLength; the message is rebuilt with that limit on
    ''' every validation, whether the value passes or not. The same pattern is used for the code and
    ''' email boxes.
    ''' </summary>
    Protected Sub cvFuncionario_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvFuncionario.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtFuncionario.MaxLength)
        cvFuncionario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtFuncionario.MaxLength)
    End Sub

    Protected Sub cvCodigo_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

    Protected Sub cvCorreo_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvCorreo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCorreo.MaxLength)
        cvCorreo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCorreo.MaxLength)

    End Sub

End Class
