Imports Com.Alvozo.Comun

Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Página para editar un usuario
''' </summary>
''' <remarks></remarks>
Partial Public Class EditarUsuario
    Inherits BasePage

#Region "Eventos"
    ''' <summary>
    ''' Manejador del evento Load de la página.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control is hidden again at the start of every request, so errors shown after
        ' one save attempt do not carry over to the next postback.
        ucErroresLN.Visible = False
        ' Everything inside this block runs only on the first GET. The control state it sets, such
        ' as grid checks, dropdown selections and row visibility, has to survive postbacks through
        ' view state.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then

                ' The company id is echoed into a label so that later methods (Permisos,
                ' btnAsignarEmpresa_Click) can read it without going back to the query string.
                lblIdEmpresa.Text = Request("IdEmpresa")

                If lblIdEmpresa.Text <> "" Then
                    CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                End If

            End If
            ' The profile dropdown must be bound here before NuevoUsuario sets its SelectedValue
            ' to an empty string and before CargarEmpresaAsignada selects the stored profile.
            CargarCombos()

            ' NuevoUsuario binds the company grid with every company and clears all checkboxes.
            ' CargarEmpresaAsignada further down depends on those grid rows already existing.
            NuevoUsuario()
            ' Permisos runs after NuevoUsuario, so the button states it sets win over the
            ' btnAsignarEmpresa.Enabled = False written there. It also needs lblIdEmpresa to be
            ' filled first, because it converts that label with CInt.
            Permisos()

            ' IdPersona is the user being edited. When it is absent, the page stays in create mode
            ' and lblIdUsuario stays empty.
            If Not IsNothing(Request.Params("IdPersona")) Then
                lblIdUsuario.Text = Request("IdPersona")
                CargarUsuario(CInt(lblIdUsuario.Text))
                'carga las empresas asignadas al usuario en un grid
                CargarEmpresaAsignada()
                ' Assigning companies is only enabled once an existing user is loaded, because the
                ' target page receives the user's id.
                btnAsignarEmpresa.Enabled = True
            End If

            ' The label is read after the optional load. An empty label (new user) shows the
            ' password rows, and a filled one shows only the change-password row.
            OcultarMostrarPassword(lblIdUsuario.Text)

            ' The office and area rows start hidden on first load. CargarOficina is the only shown
            ' code that makes the office row visible again.
            tblDatosUsuario.FindControl("trOficina").Visible = False
            tblDatosUsuario.FindControl("trArea").Visible = False

            If Not IsNothing(Request("idPerfil")) Then
                lblIdPerfil.Text = Request("idPerfil")
            Else
                ' The default "0" is still carried forward as idPerfil when this page redirects to
                ' itself or to UsuarioEmpresa.aspx.
                lblIdPerfil.Text = "0"
            End If

            Dim encabezado As EncabezadoAudap = Me.Master

            ' The menu link is built from idEmpresa and idUsuario, not from IdPersona. Because
            ' query-string lookups are case-insensitive, idEmpresa here is the same value as
            ' IdEmpresa above.
            Dim urlPagina As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario")

            encabezado.CargarMenu("0401", 0, urlPagina, 0, CInt(Request("idEmpresa")))
            encabezado.RutaPagina("040101", urlPagina)

        End If

        ' This runs on every request, postbacks included. Whatever was typed in the password box
        ' is copied into the hidden field before any click handler runs.
        If (Me.txtPassword.Text <> "") Then

            Me.txtHPassword.Value = Me.txtPassword.Text

        End If

        ' The change-password button is added to the base page's ControlesExcluidosReadOnly
        ' collection on every request.
        Me.ControlesExcluidosReadOnly.Add(btnCambiarPassword)

    End Sub

    ''' <summary>
    ''' Carga los combos de la vista
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarCombos()
        ' The service is resolved through LocalizadorServicios and cast to IConfiguracionEmpresa.
        ' Every method in this page that talks to the configuration service repeats this same
        ' pattern.
        Dim configuracionEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        'perfiles
        Dim sesion As Sesion = Session(DATOS_SESION)
        Dim dsTodosPerfiles As DsPerfil = configuracionEmpresa.ConsultarPerfiles()

        ' When the logged-in session profile is 1 or 2, the row with idPerfil 2 is removed before
        ' binding. For example, a session with profile 1 sees every profile except 2, while a
        ' session with profile 3 sees the full list.
        If sesion.IdPerfil = 2 Or sesion.IdPerfil = 1 Then
            Dim reti() As DataRow = dsTodosPerfiles.TblPerfil.Select("idPerfil = " & 2)
            dsTodosPerfiles.TblPerfil.RemoveTblPerfilRow(reti(0))
        End If

        drpPerfil.DataSource = dsTodosPerfiles
        drpPerfil.DataValueField = dsTodosPerfiles.TblPerfil.idPerfilColumn.ColumnName
        drpPerfil.DataTextField = dsTodosPerfiles.TblPerfil.nombrePerfilColumn.ColumnName
        drpPerfil.DataBind()


        ' The empty entry added after binding is the one NuevoUsuario and CargarEmpresaAsignada
        ' select with SelectedValue = "".
        adicionaVacioADropDownSeleccione(drpPerfil)

    End Sub


    ''' <summary>
    ''' Carga las areas de una empresa.
    ''' </summary>
    ''' <param name="idEmpresa"> Identificador de la empresa.</param>
    ''' <param name="idAreaUsuario"> Identificador de la en que se encuentra el usuario.</param>
    ''' <remarks></remarks>
    Private Sub CargarArea(ByVal idEmpresa As Integer, ByVal idAreaUsuario As Integer, ByVal idPerfil As Integer)

        Dim configuracionEmpresa As IConfiguracionEmpresa
        Dim dsAreas As DsAreaOrganizacional

        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        dsAreas = configuracionEmpresa.ConsultarAreas(idEmpresa)

        ' The area dropdown is rebound from scratch on each call, so any previous selection is
        ' lost.
        drpDepenedencia.DataSource = dsAreas.TblAreaOrganizacional
        drpDepenedencia.DataTextField = dsAreas.TblAreaOrganizacional.nombreAreaColumn.ColumnName
        drpDepenedencia.DataValueField = dsAreas.TblAreaOrganizacional.idAreaColumn.ColumnName
        drpDepenedencia.DataBind()

        'esta cargando las oficinas, pero se supone que esto se debe cargar dependiendo del perfil
        If dsAreas.TblAreaOrganizacional.Count > 0 Then
            If (idPerfil = 4) Then   'Tecnico                
                If (idAreaUsuario <> 0) Then
                    'si es un evento de un nuevo usuario el area donde se crea el usuario
                    CargarOficina(idAreaUsuario)
                Else
                    ' With no area supplied (idAreaUsuario = 0), the offices of the first returned
                    ' area are shown. That matches what the freshly bound dropdown selects by
                    ' default. For example, with areas [7, 9] and idAreaUsuario = 0, the offices
                    ' of area 7 are loaded.
                    CargarOficina(dsAreas.TblAreaOrganizacional(0).idArea)
                End If

            ElseIf (idPerfil = 10) Then 'Usuario ESRI
                If (idAreaUsuario <> 0) Then
                    'si es un evento de un nuevo usuario el area donde se crea el usuario
                    CargarOficina(idAreaUsuario)
                Else
                    CargarOficina(dsAreas.TblAreaOrganizacional(0).idArea)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Evento de cambio de indice seleccionado en el combo de areas.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub drpDepenedencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drpDepenedencia.SelectedIndexChanged
        ' Picking a different area reloads the office list for it. The office row may also show or
        ' hide, depending on whether that area has offices.
        CargarOficina(CInt(drpDepenedencia.SelectedValue))
    End Sub

    ''' <summary>
    ''' Carga las oficinas de un area.
    ''' </summary>
    ''' <param name="idArea"> identificador del area.</param>
    ''' <remarks></remarks>
    Private Sub CargarOficina(ByVal idArea As Integer)

        Dim configuracionEmpresa As IConfiguracionEmpresa
        Dim dsOficinas As DsOficina
        Dim areasOrganizacional As DsAreaOrganizacional

        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        ' This reads the area's tieneOficinas flag from the first row of the result, so the call
        ' expects the area to exist.
        areasOrganizacional = configuracionEmpresa.BuscarAreaPorIdentificador(idArea, 1)

        If areasOrganizacional.TblAreaOrganizacional(0).tieneOficinas = False Then
            'debe quitar la fila de la oficina
            tblDatosUsuario.FindControl("trOficina").Visible = False
            ' The early return leaves drpOficina with whatever items it was last bound to. Only
            ' the row that contains it is hidden.
            Return
        Else
            tblDatosUsuario.FindControl("trOficina").Visible = True
        End If
        dsOficinas = configuracionEmpresa.ConsultarOficinas(idArea)
        drpOficina.DataSource = dsOficinas.TblOficina
        drpOficina.DataTextField = dsOficinas.TblOficina.nombreOficinaColumn.ColumnName
        drpOficina.DataValueField = dsOficinas.TblOficina.idOficinaColumn.ColumnName
        drpOficina.DataBind()
    End Sub

    ''' <summary>
    ''' Metodo que se ejecuta al dar click en el boton de cambiar password
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnCambiarPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarPassword.Click
        ' This swaps the single "change password" row for the two password-entry rows.
        ' btnAceptar_Click sees txtPassword as visible only after this has run, or for a new user.
        tblDatosUsuario.FindControl("trCambiarPassword").Visible = False
        tblDatosUsuario.FindControl("trPassword").Visible = True
        tblDatosUsuario.FindControl("trRepitaPassword").Visible = True

    End Sub

    ''' <summary>
    ''' Fills the form from the first row returned for the user id. It is called both on first load
    ''' and right after a successful save.
    ''' </summary>
    Private Sub CargarUsuario(ByVal IdUsuario As Integer)

        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim dsUsuarios As DsUsuario = configuracionEmpresa.ConsultarUsuarioPoridUsuario(IdUsuario)

        txtLogin.Text = dsUsuarios.TblUsuario(0).login
        ' The login cannot be changed once a user exists. A new user can still type it.
        txtLogin.ReadOnly = True
        txtNombreUsuario.Text = dsUsuarios.TblUsuario(0).nombreUsuario
        txtApellidoUsuario.Text = dsUsuarios.TblUsuario(0).apellidoUsuario
        txtCedula.Text = dsUsuarios.TblUsuario(0).cedula
        txtEmail.Text = dsUsuarios.TblUsuario(0).email

        If dsUsuarios.TblUsuario(0).IsvencimientoPasswordNull() Then
            'Si no hay nada en la BD, se seleciona por defecto el primer valor.
            Me.drpDiasVencimiento.SelectedValue = 30
        Else
            ' Setting SelectedValue needs the stored number of days to match an item in
            ' drpDiasVencimiento. The null case falls back to 30.
            Me.drpDiasVencimiento.SelectedValue = dsUsuarios.TblUsuario(0).vencimientoPassword
        End If


        If dsUsuarios.TblUsuario(0).idEmpresa > 0 Then
            Try
                'si tiene area debe cargar el combo de area queda seleccionada y carga las oficinas
                If dsUsuarios.TblUsuario(0).idArea > 0 And dsUsuarios.TblUsuario(0).idPerfil = 4 Then
                    drpDepenedencia.SelectedValue = dsUsuarios.TblUsuario(0).idArea
                    drpDepenedencia.Enabled = False
                    ' The inner Try lets the area stay selected and disabled even when the stored
                    ' office cannot be selected in drpOficina. The outer Try covers the same kind
                    ' of failure for the area.
                    Try
                        drpOficina.SelectedValue = dsUsuarios.TblUsuario(0).idOficina
                        drpOficina.Enabled = False
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception

            End Try

        End If

        ' The two radio buttons are kept mutually exclusive by deriving rdoNo from rdoSi.
        rdoSi.Checked = dsUsuarios.TblUsuario(0).activo
        rdoNo.Checked = Not rdoSi.Checked

    End Sub

    Protected Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Server-side validators, including the four custom length checks below, must all pass
        ' before anything is built or saved.
        If Not Page.IsValid Then Exit Sub


        Dim dsUsuario As New DsUsuario

        ' The data set holds exactly one TblUsuario row, which every later TblUsuario(0) reference
        ' relies on.
        dsUsuario.TblUsuario.AddTblUsuarioRow(dsUsuario.TblUsuario.NewTblUsuarioRow)

        If lblIdUsuario.Text <> "" Then
            dsUsuario.TblUsuario(0).idUsuario = CInt(lblIdUsuario.Text)
        Else
            ' An id of 0 marks a new user. The duplicate-cedula check further down applies only in
            ' that case.
            dsUsuario.TblUsuario(0).idUsuario = 0
        End If

        dsUsuario.TblUsuario(0).login = txtLogin.Text
        dsUsuario.TblUsuario(0).nombreUsuario = txtNombreUsuario.Text
        dsUsuario.TblUsuario(0).apellidoUsuario = txtApellidoUsuario.Text
        dsUsuario.TblUsuario(0).cedula = txtCedula.Text

        dsUsuario.TblUsuario(0).idPerfil = 0
        dsUsuario.TblUsuario(0).idEmpresa = 0
        dsUsuario.TblUsuario(0).idArea = 0
        dsUsuario.TblUsuario(0).idOficina = 0
        If txtEmail.Text = "" Then
            ' An empty e-mail is stored as a single space instead of an empty string.
            dsUsuario.TblUsuario(0).email = " "
        Else
            dsUsuario.TblUsuario(0).email = txtEmail.Text
        End If

        'Se le agrega el vencimiento del password logica
        dsUsuario.TblUsuario(0).vencimientoPassword = Me.drpDiasVencimiento.SelectedValue

        If dsUsuario.TblUsuario(0).idPerfil = 1 Or dsUsuario.TblUsuario(0).idPerfil = 2 Then 'SuperAdministrador y ADD
            dsUsuario.TblUsuario(0).idEmpresa = 0
            dsUsuario.TblUsuario(0).idArea = 0
            dsUsuario.TblUsuario(0).idOficina = 0
            dsUsuario.TblUsuario(0).idPerfil = 1
        ElseIf dsUsuario.TblUsuario(0).idPerfil = 5 Or dsUsuario.TblUsuario(0).idPerfil = 6 Or _
        dsUsuario.TblUsuario(0).idPerfil = 9 Or dsUsuario.TblUsuario(0).idPerfil = 12 Or dsUsuario.TblUsuario(0).idPerfil = 11 Then  'Usuario visor de multiples empresas - Visor Normal - Propietario - Auditado 
            dsUsuario.TblUsuario(0).idArea = 0
            dsUsuario.TblUsuario(0).idOficina = 0
        ElseIf dsUsuario.TblUsuario(0).idPerfil = 3 Then 'Administrador
            dsUsuario.TblUsuario(0).idArea = 0
            dsUsuario.TblUsuario(0).idOficina = 0
        ElseIf dsUsuario.TblUsuario(0).idPerfil = 4 Or dsUsuario.TblUsuario(0).idPerfil = 10 Then 'Tecnico - Usuario ESRI
            dsUsuario.TblUsuario(0).idArea = drpDepenedencia.SelectedValue
            dsUsuario.TblUsuario(0).idOficina = drpOficina.SelectedValue
        End If

        dsUsuario.TblUsuario(0).activo = rdoSi.Checked

        ' Control.Visible also reports False when a parent control is hidden. So while the
        ' password rows are hidden (editing without pressing the change button), the password is
        ' sent as an empty string instead.
        If txtPassword.Visible = True Then
            Dim valido As Boolean
            Dim soloLetras As [String] = txtPassword.Text
            ' Each character is tried as an integer, and the loop records whether any digit
            ' appears. For example, "clave1" sets valido to True, while "clave" leaves it False
            ' and the save stops with the lblContrasenaNumero message.
            For Each caracter As [String] In soloLetras
                Dim numero As Integer
                If Integer.TryParse(caracter, numero) Then
                    valido = True
                End If
            Next

            ' The same pattern is used three times in this handler: fill the error control, throw,
            ' then catch right away to show the control and leave the handler without saving.
            Try
                Dim excepcionNegocio As New ExceptionLogicaNegocio
                Dim errorNegocio As New ErrorLogicaNegocio

                If valido = False Then
                    errorNegocio.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblContrasenaNumero"))
                    excepcionNegocio.agregarError(errorNegocio)
                    ucErroresLN.llenarErrores(excepcionNegocio)
                    Throw excepcionNegocio
                End If
                dsUsuario.TblUsuario(0).password = txtPassword.Text

            Catch ex As Exception
                ucErroresLN.Visible = True
                Exit Sub
            End Try

        Else
            dsUsuario.TblUsuario(0).password = ""
        End If

        Dim contadorFilas As Integer = 0
        Dim usuarioEmpresa As Boolean = False
        ' Each grid row becomes one TblUsuarioEstudio row, with the company id from the first
        ' cell, the checkbox state as seleccion, and the profile from drpPerfil. The counter keeps
        ' the new row's index in step with the grid row.
        For Each row As GridViewRow In gvEmpresaAsignada.Rows
            dsUsuario.TblUsuarioEstudio.AddTblUsuarioEstudioRow(dsUsuario.TblUsuarioEstudio.NewTblUsuarioEstudioRow)
            dsUsuario.TblUsuarioEstudio(contadorFilas).idEmpresa = CInt(row.Cells(0).Text)

            If lblIdUsuario.Text <> "" Then
                dsUsuario.TblUsuarioEstudio(contadorFilas).idUsuario = CInt(lblIdUsuario.Text)
            Else
                dsUsuario.TblUsuarioEstudio(contadorFilas).idUsuario = 0
            End If

            dsUsuario.TblUsuarioEstudio(contadorFilas).idPerfil = drpPerfil.SelectedValue
            dsUsuario.TblUsuarioEstudio(contadorFilas).seleccion = CType(row.FindControl("chkEmpresa"), CheckBox).Checked

            ' At least one checked company is required. For example, with three companies listed
            ' and none checked, the save stops with the EmpresaObligatoria message.
            If CType(row.FindControl("chkEmpresa"), CheckBox).Checked = True Then
                usuarioEmpresa = True
            End If
            contadorFilas = contadorFilas + 1
        Next


        Try
            Dim excepcionNegocio2 As New ExceptionLogicaNegocio
            Dim errorNegocio2 As New ErrorLogicaNegocio
            If usuarioEmpresa = False Then
                errorNegocio2.Descripcion = String.Format(Me.GetLocalResourceObject("EmpresaObligatoria"))
                excepcionNegocio2.agregarError(errorNegocio2)
                ucErroresLN.llenarErrores(excepcionNegocio2)
                Throw excepcionNegocio2
            End If
        Catch ex As Exception
            ucErroresLN.Visible = True
            Exit Sub
        End Try


        Dim daoUsuario As New DaoUsuario
        Dim busqueda As DataSet = daoUsuario.ConsultarUsuarioPorCedula(dsUsuario.TblUsuario(0).cedula)


        Try
            ' A cedula that already exists blocks only creation. When an existing user keeps or
            ' changes their cedula, the check is skipped because idUsuario is not 0.
            If busqueda.Tables(0).Rows.Count > 0 And dsUsuario.TblUsuario(0).idUsuario = 0 Then
                Dim excepcionNegocio2 As New ExceptionLogicaNegocio
                Dim errorNegocio2 As New ErrorLogicaNegocio
                errorNegocio2.Descripcion = String.Format(Me.GetLocalResourceObject("UsuarioRepetido"))
                excepcionNegocio2.agregarError(errorNegocio2)
                ucErroresLN.llenarErrores(excepcionNegocio2)
                Throw excepcionNegocio2
            End If
        Catch ex As Exception
            ucErroresLN.Visible = True
            Exit Sub
        End Try

        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Try

            ' The id returned by GuardarUsuario replaces lblIdUsuario. After a successful
            ' creation, the page therefore behaves like edit mode: the form reloads and the
            ' password rows switch to the change-password button.
            lblIdUsuario.Text = configuracionEmpresa.GuardarUsuario(dsUsuario, CInt(Request("idUsuario")))
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            ' After a save, the action buttons are hidden. btnModificar then disappears as well,
            ' so this handler is the only shown code that hides them.
            btnModificar.Visible = False
            btnAceptar.Visible = False
            btnAsignarEmpresa.Visible = False
            CargarUsuario(CInt(lblIdUsuario.Text))
            OcultarMostrarPassword(lblIdUsuario.Text)

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAceptar.Visible = True

        End Try
    End Sub

    ''' <summary>
    ''' Mostrat los resultados vacios para insetar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NuevoUsuario()

        txtLogin.Text = ""
        txtApellidoUsuario.Text = ""
        txtEmail.Text = ""
        txtPassword.Text = ""
        txtNombreUsuario.Text = ""
        txtRepitaPassword.Text = ""
        txtCedula.Text = ""

        ' Selecting "" relies on the empty item that CargarCombos adds after binding.
        drpPerfil.SelectedValue = ""

        btnAsignarEmpresa.Enabled = False

        Dim daoEmpresa As New DaoEmpresa

        ' The grid lists every company DaoEmpresa.ConsultarEmpresa returns. CargarEmpresaAsignada
        ' and btnAceptar_Click both read the company id from the first cell of each row.
        Dim dataTableEmpresa As DataTable = daoEmpresa.ConsultarEmpresa()

        gvEmpresaAsignada.DataSource = dataTableEmpresa
        gvEmpresaAsignada.DataBind()


        For Each row As GridViewRow In gvEmpresaAsignada.Rows
            ' Every checkbox is cleared explicitly, so a new user starts with no companies
            ' assigned.
            CType(row.FindControl("chkEmpresa"), CheckBox).Checked = False
        Next

    End Sub

    ''' <summary>
    ''' Carga los datos del usuario en la página
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ' This reopens the page with the current lblIdUsuario as IdPersona, so Page_Load takes the
        ' edit path. For example, after creating user 25 the redirect carries IdPersona=25 and the
        ' form loads that user.
        Response.Redirect("EditarUsuario.aspx?IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("IdUsuario") & "&IdPersona=" & lblIdUsuario.Text & "&idPerfil=" & lblIdPerfil.Text)
    End Sub


    ''' <summary>
    ''' Llama al formulario para la asignación de empresas
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAsignarEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarEmpresa.Click
        ' Both the label value (as idEntidad) and the original query-string IdEmpresa are passed
        ' on, together with idUsuario, so the target page can keep the same context.
        Response.Redirect("UsuarioEmpresa.aspx?idEntidad=" & lblIdEmpresa.Text & "&idPersona=" & lblIdUsuario.Text & "&idPerfil=" & lblIdPerfil.Text & "&idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("IdUsuario"))
    End Sub

    ''' <summary>
    ''' Carga las empresas asignadas al usuario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarEmpresaAsignada()

        Dim daoUsuario As New DaoUsuario
        ' The first returned row supplies the profile. Every row is then matched against the grid
        ' to tick the assigned companies.
        Dim dataSet As DataSet = daoUsuario.ConsultarUsuarios(lblIdUsuario.Text, "")

        If Not IsDBNull(dataSet.Tables(0).Rows(0)("idPerfil")) Then
            drpPerfil.SelectedValue = CStr(dataSet.Tables(0).Rows(0)("idPerfil"))
        Else
            drpPerfil.SelectedValue = ""
        End If



        For Each row As GridViewRow In gvEmpresaAsignada.Rows

            For Each row2 As DataRow In dataSet.Tables(0).Rows
                If Not IsDBNull(row2("idEmpresa")) Then

                    ' The data-row value is compared with the grid cell text. Exit For only leaves
                    ' the inner loop, so each grid row is checked at most once and the outer loop
                    ' continues.
                    If row2("idEmpresa") = row.Cells(0).Text Then
                        CType(row.FindControl("chkEmpresa"), CheckBox).Checked = True
                        Exit For
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Each of the four custom validators passes the entered length and the textbox MaxLength to
    ''' NumeroCaracteresEsValido, then fills its message with that MaxLength through the
    ''' lblMaximoCaracter resource format.
    ''' </summary>
    Protected Sub cvLogin_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvLogin.ServerValidate
        args.IsValid = NumeroCaracteresEsValido(args.Value.Length, txtLogin.MaxLength)
        cvLogin.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtLogin.MaxLength)
    End Sub

    Protected Sub cvNombreUsuario_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvNombreUsuario.ServerValidate
        args.IsValid = NumeroCaracteresEsValido(args.Value.Length, txtNombreUsuario.MaxLength)
        cvNombreUsuario.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreUsuario.MaxLength)
    End Sub

    Protected Sub cvApellidoUsuario_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvApellidoUsuario.ServerValidate
        args.IsValid = NumeroCaracteresEsValido(args.Value.Length, txtApellidoUsuario.MaxLength)
        cvApellidoUsuario.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtApellidoUsuario.MaxLength)
    End Sub

    Protected Sub cvEmail_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvEmail.ServerValidate
        args.IsValid = NumeroCaracteresEsValido(args.Value.Length, txtEmail.MaxLength)
        cvEmail.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtEmail.MaxLength)
    End Sub

#End Region


#Region "Metodos"

    ''' <summary>
    ''' Sets button states from the logged-in user's profile for the company shown in lblIdEmpresa,
    ''' not from the session's own profile field.
    ''' </summary>
    Private Sub Permisos()
        Dim sesion As Sesion = CType(Session(DATOS_SESION), Sesion)

        Dim daoUsuario As New DaoUsuario
        Dim datos As DataSet
        Dim idperfil As Object

        datos = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        idperfil = datos.Tables(0).Rows(0)("idPerfil")

        ' Profiles 13, 16 and Lider_del_equipo get all four buttons enabled. That includes
        ' btnAsignarEmpresa, even in create mode.
        If idperfil = 13 OrElse idperfil = 16 OrElse idperfil = Sesion.perfilEnum.Lider_del_equipo Then   ' Administrador Entidad Estudio , Administrador Propietario, Coordinador Entidad Estudio

            btnAsignarEmpresa.Enabled = True
            btnModificar.Enabled = True
            btnAceptar.Enabled = True
            btnCambiarPassword.Enabled = True

        ElseIf idperfil = Sesion.perfilEnum.Consultor OrElse idperfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idperfil = 6 OrElse idperfil = 17 Then   ' Administrador entidad estudio visor,Coordinador entidad estudio visor, visor multiples estudios, visor auditado

            btnModificar.Enabled = False
            btnAceptar.Enabled = False
            btnCambiarPassword.Enabled = False

        End If

    End Sub

    Private Sub OcultarMostrarPassword(ByVal idUsuario As String)


        ' An empty id means create mode, so both password boxes are shown. Any id hides them until
        ' btnCambiarPassword_Click reveals them.
        If idUsuario <> "" Then
            tblDatosUsuario.FindControl("trCambiarPassword").Visible = True
            tblDatosUsuario.FindControl("trPassword").Visible = False
            tblDatosUsuario.FindControl("trRepitaPassword").Visible = False
        Else
            tblDatosUsuario.FindControl("trCambiarPassword").Visible = False
            tblDatosUsuario.FindControl("trPassword").Visible = True
            tblDatosUsuario.FindControl("trRepitaPassword").Visible = True
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)

        ' Only the first row's nombreEmpresa is shown, so the company id is expected to exist.
        lblNombreE.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

#End Region

End Class
