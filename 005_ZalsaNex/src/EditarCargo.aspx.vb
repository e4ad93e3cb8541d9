Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

Public Class EditarCargo
    Inherits BasePage

    ''' <summary>
    ''' These fields start at 0 on every request and are refilled from the labels at the end of
    ''' Page_Load, so a value exists on a postback only if its label was filled.
    ''' </summary>
    Private idCargo, idEstudioAreaControl, idPlanMejoramientoAmenaza, idAccionTratamiento, configuracionFuncionarios As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on each request so that errors from an earlier postback disappear; AgregarCargo
        ' shows the control again on failure.
        ucErroresLN.Visible = False
        If Not IsPostBack Then

            ' The area list is bound here, before CargarCargo runs further down, because
            ' CargarCargo selects the position's area in this list.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                CargarComboArea()
            End If


            ' Selects the menu: modulo=PI gives the planning menu keyed by PeriodoFiscal, any
            ' other modulo gives the study menu with the "id" parameter as route code, and no
            ' modulo gives the company configuration menu. The code field is hidden whenever a
            ' modulo is present.
            If Not IsNothing(Request("modulo")) Then
                If Request("modulo") = "PI" Then
                    Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                    encabezado.CargarMenuPlaneacionAnualInternas("040202", 8, ruta, Request("PeriodoFiscal"), Request("IdEmpresa"))
                    encabezado.RutaPagina("0402020302", ruta)
                Else
                    Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                    encabezado.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))
                    encabezado.RutaPagina(Request("id"), ruta)
                End If

                lblCodigo.Visible = False
                txtCodigo.Visible = False
            Else
                Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim ruta As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu("0403", 8, ruta, 0, lblIdEmpresa.Text)
                encabezado.RutaPagina("0403020106", ruta)
            End If
            ' The string parameter is converted implicitly to Integer, so a non-numeric IdCargo
            ' raises a conversion error here.
            If Not IsNothing(Request.Params("IdCargo")) Then
                idCargo = Request.Params("IdCargo")
                CargarCargo(idCargo)
            End If

            If Not IsNothing(Request("IdEstudioAreaControl")) Then
                idEstudioAreaControl = Request("IdEstudioAreaControl")
            End If

            If Not IsNothing(Request("IdPlanMejoramientoAmenaza")) Then
                idPlanMejoramientoAmenaza = Request("IdPlanMejoramientoAmenaza")
            End If

            If Not IsNothing(Request("IdAccionTratamiento")) Then
                idAccionTratamiento = Request("IdAccionTratamiento")
            End If

            ' The number is written back to the label, so "1" arrives as 1 and is stored as "1".
            If Not IsNothing(Request("ConfiguracionFuncionarios")) Then
                configuracionFuncionarios = Request("ConfiguracionFuncionarios")
                lblConfiguracionFuncionarios.Text = configuracionFuncionarios
            End If

            ' These assignments overwrite the labels even when a parameter is absent, which leaves
            ' that label empty; the checks below treat an empty label as "not supplied".
            lblIdCargo.Text = Request.Params("IdCargo")
            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudioAreaControl.Text = Request("IdEstudioAreaControl")
            lblIdPlanMejoramientoAmenaza.Text = Request("IdPlanMejoramientoAmenaza")
            lblIdAccionTratamiento.Text = Request("IdAccionTratamiento")
            ' Must follow the lblIdEmpresa assignment because Permisos looks up the profile for
            ' that company.
            Permisos()

        End If

        ' Runs on every request, including postbacks, turning the stored label text back into the
        ' integer fields; an empty label leaves the field at 0.
        If lblIdCargo.Text <> "" Then
            idCargo = lblIdCargo.Text
        End If

        If lblIdEstudioAreaControl.Text <> "" Then
            idEstudioAreaControl = lblIdEstudioAreaControl.Text
        End If

        If lblIdPlanMejoramientoAmenaza.Text <> "" Then
            idPlanMejoramientoAmenaza = lblIdPlanMejoramientoAmenaza.Text
        End If

        If lblIdAccionTratamiento.Text <> "" Then
            idAccionTratamiento = lblIdAccionTratamiento.Text
        End If


        If lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = lblConfiguracionFuncionarios.Text
        End If
    End Sub

    ''' <summary>
    ''' Reads the current user's profile for this company from the session and the user DAO, then
    ''' disables the save and add-another buttons by profile. Profiles not matched below keep the
    ''' buttons as the markup defines them.
    ''' </summary>
    Private Sub Permisos()
        Dim objUsuario As New ConfiguracionEmpresa.DaoUsuario()
        Dim dsPerfilUsuario As Data.DataSet = objUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        ' Only the first row is used; an empty result table makes Rows(0) throw.
        Dim permiso As Object = dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil")

        ' Lider_del_equipo, Gestor_de_empresa and the numeric profiles 6 and 17 all lose both
        ' buttons. The comparisons on the Object value are late-bound.
        Dim bloquearbotones As Boolean = If((permiso = Sesion.perfilEnum.Lider_del_equipo OrElse permiso = Sesion.perfilEnum.Gestor_de_empresa OrElse permiso = 6 OrElse permiso = 17), True, False)

        If bloquearbotones Then
            btnAgregarCargo.Enabled = False
            btnAdicionarOtroCargo.Enabled = False
        ElseIf (permiso = Sesion.perfilEnum.Consultor) Then
            btnAgregarCargo.Enabled = If(String.IsNullOrEmpty(Request("modulo")), False, True)
            btnAdicionarOtroCargo.Enabled = If(String.IsNullOrEmpty(Request("modulo")), False, True)
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the first row of the loaded position; description and code are copied
    ''' only when they are not null.
    ''' </summary>
    Private Sub CargarCargo(ByVal idCargoSeleccionado As Integer)
        'Se crea una instancia de la interfaz grafica
        Dim cargo As DsCargo
        Dim objConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        cargo = objConfiguracion.CargarCargo(idCargoSeleccionado)
        txtNombreCargo.Text = cargo.TblCargo(0).nombreCargo
        If Not cargo.TblCargo(0).IsdescripcionCargoNull Then
            txtDescripcionCargo.Text = cargo.TblCargo(0).descripcionCargo
        End If

        ' Any exception while selecting the area is swallowed, such as an idArea missing from the
        ' list or a null idArea, so the page still loads with the list's default selection.
        If cargo.TblCargo(0).idCargo <> 0 Then
            Try
                drpArea.SelectedValue = cargo.TblCargo(0).idArea
            Catch ex As Exception

            End Try

        End If
        If Not cargo.TblCargo(0).IscodigoNull Then
            txtCodigo.Text = cargo.TblCargo(0).codigo
        End If
    End Sub

    ''' <summary>
    ''' Binds the company's areas with the name as text and the id as value.
    ''' </summary>
    Private Sub CargarComboArea()
        Dim areas As DsAreaOrganizacional
        Dim objConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        areas = objConfiguracion.ConsultarAreas(lblIdEmpresa.Text)

        drpArea.DataSource = areas
        drpArea.DataTextField = areas.TblAreaOrganizacional.nombreAreaColumn.ColumnName
        drpArea.DataValueField = areas.TblAreaOrganizacional.idAreaColumn.ColumnName
        drpArea.DataBind()
        ' Called after DataBind, because DataBind rebuilds the item list.
        adicionaVacioADropDown(drpArea)
    End Sub

    Protected Sub btnAgregarCargo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCargo.Click
        ' Saves only when every validator passes, including the three server-side length checks at
        ' the end of the page.
        If Me.Page.IsValid Then
            AgregarCargo()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new one-row DsCargo from the form instead of reusing the loaded one; the row is
    ''' added first so that TblCargo(0) exists before its fields are set.
    ''' </summary>
    Private Sub AgregarCargo()
        Dim cargo As New DsCargo
        cargo.TblCargo.AddTblCargoRow(cargo.TblCargo.NewTblCargoRow())
        ' idCargo is 0 for a new position and the label's id when editing an existing one.
        If lblIdCargo.Text <> "" Then
            cargo.TblCargo(0).idCargo = lblIdCargo.Text

        Else
            cargo.TblCargo(0).idCargo = 0

        End If

        cargo.TblCargo(0).idEmpresa = lblIdEmpresa.Text
        cargo.TblCargo(0).nombreCargo = txtNombreCargo.Text
        cargo.TblCargo(0).descripcionCargo = txtDescripcionCargo.Text
        ' SelectedValue is a string and is converted implicitly to the integer column.
        cargo.TblCargo(0).idArea = drpArea.SelectedValue
        cargo.TblCargo(0).codigo = txtCodigo.Text

        'Se crea una instancia de la interfaz grafica
        Dim objConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Try

            ' On success the save button is hidden and "add another" is shown. Business errors
            ' (ExceptionLogicaNegocio) are listed in ucErroresLN and leave save available. Other
            ' exception types are not caught here.
            objConfiguracion.Guardarcargo(cargo)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAgregarCargo.Visible = False
            btnAdicionarOtroCargo.Visible = True
        Catch ex As ExceptionLogicaNegocio

            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarCargo.Visible = True
            btnAdicionarOtroCargo.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' The label text passed by Page_Load is converted implicitly to this Integer parameter.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        'Se instancia un objeto de tipo IConfiguracionEmpresa
        Dim objConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = objConfiguracion.CargarEmpresa(IdEmpresa)

        lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Reloads the page for a new position with the same context. The first non-empty label decides
    ''' the parameters, checked in the order study area control, improvement plan threat, staff
    ''' configuration. Each case has a PI, an other-module and a no-module variant, and none passes
    ''' IdCargo.
    ''' </summary>
    Protected Sub btnAdicionarOtroCargo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroCargo.Click

        If lblIdEstudioAreaControl.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then

                If Request("modulo") = "PI" Then
                    ' Request keys are case-insensitive, so "periodoFiscal" reads the
                    ' PeriodoFiscal parameter.
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAreaControl=" & lblIdEstudioAreaControl.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                Else
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAreaControl=" & lblIdEstudioAreaControl.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                End If

            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAreaControl=" & lblIdEstudioAreaControl.Text & "&idUsuario=" & Request("idUsuario"))
            End If

        ElseIf lblIdPlanMejoramientoAmenaza.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then

                If Request("modulo") = "PI" Then
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                Else
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                End If

            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdPlanMejoramientoAmenaza=" & lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & lblIdAccionTratamiento.Text & "&idUsuario=" & Request("idUsuario"))
            End If

        ElseIf lblConfiguracionFuncionarios.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then

                If Request("modulo") = "PI" Then
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
                Else
                    Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
                End If

            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
        ' Response.Redirect(url) ends the response by default, so this block runs only when none
        ' of the three labels above was set.
        If Not IsNothing(Request("modulo")) Then
            If Request("modulo") = "PI" Then
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&PeriodoFiscal=" & Request("periodoFiscal"))
            Else
                Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo") & "&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            End If

        Else
            Response.Redirect("EditarCargo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If


    End Sub

    ''' <summary>
    ''' Fails when the description is longer than the textbox MaxLength; with MaxLength 500, a
    ''' 501-character text fails. The message is set only in that case.
    ''' </summary>
    Protected Sub cvDescripcionCargo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionCargo.ServerValidate
        Dim longitudTexto As Integer
        longitudTexto = args.Value.Length
        If (longitudTexto > txtDescripcionCargo.MaxLength) Then
            args.IsValid = False
            cvDescripcionCargo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionCargo.MaxLength)
            Return
        End If
        args.IsValid = True
    End Sub

    Protected Sub cvCodigo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        ' The check is delegated to NumeroCaracteresEsValido. The message is always set, but a
        ' CustomValidator displays it only when IsValid is False.
        args.IsValid = NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

    Protected Sub cvNombreCargo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreCargo.ServerValidate
        args.IsValid = NumeroCaracteresEsValido(args.Value.Length, txtNombreCargo.MaxLength)
        cvNombreCargo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtNombreCargo.MaxLength)
    End Sub
End Class
