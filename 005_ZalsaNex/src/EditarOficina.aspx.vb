Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Public Class EditarOficina
    Inherits BasePage

    ''' <summary>
    ''' Per-request copies of the context ids, restored from the labels at the end of Page_Load;
    ''' each stays 0 when its label is empty.
    ''' </summary>
    Dim idOficina, idEstudio, idPlanMejoramientoAmenaza, idAcciontratamiento, configuracionFuncionarios As Integer

#Region "Eventos"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on every request and shown again only when a save fails in AgregarOficina.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' This company id can be replaced by CargarArea with the company stored on the area.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request.Item("IdEmpresa")
            End If

            If Not IsNothing(Request.Params("IdArea")) Then
                Me.lblIdArea.Text = Request.Params("IdArea")
                ' CargarArea must run first because it sets lblIdEmpresa, which CargarComboZona
                ' reads to choose which zones to list.
                Me.CargarArea(lblIdArea.Text)
                CargarComboZona()
            End If

            If Not IsNothing(Request.Params("IdOficina")) Then
                ' The string is converted implicitly to Integer, so a non-numeric IdOficina raises
                ' an exception here.
                idOficina = Request.Params("IdOficina")
                CargarOficina(idOficina)
            End If

            If Not IsNothing(Request.Item("IdEstudio")) Then
                idEstudio = Request.Item("IdEstudio")
            End If

            lblIdEstudio.Text = Request.Item("IdEstudio")
            ' Holds the integer, so with no IdOficina the label reads "0" rather than empty, and
            ' AgregarOficina then also sends idOficina 0.
            lblIdOficina.Text = idOficina

            If Not IsNothing(Request("IdPlanMejoramientoAmenaza")) Then
                idPlanMejoramientoAmenaza = CInt(Request("IdPlanMejoramientoAmenaza"))
            End If
            Me.lblIdPlanMejoramientoAmenaza.Text = Request("IdPlanMejoramientoAmenaza")

            If Not IsNothing(Request("IdAcciontratamiento")) Then
                idAcciontratamiento = CInt(Request("IdAcciontratamiento"))
            End If
            Me.lblIdAcciontratamiento.Text = Request("IdAcciontratamiento")

            If Not IsNothing(Request("ConfiguracionFuncionarios")) Then
                configuracionFuncionarios = CInt(Request("ConfiguracionFuncionarios"))
            End If
            Me.lblConfiguracionFuncionarios.Text = Request("ConfiguracionFuncionarios")

            Dim EncabezadoAudap As EncabezadoAudap

            ' With "modulo" present the menu is "0404" and uses the study id and the "id" route;
            ' otherwise it is "0403" with study 0 and a fixed route. The CInt call fails when
            ' idEstudio is missing in module mode.
            If Not IsNothing(Request.Item("modulo")) Then
                Dim strParametros As String
                EncabezadoAudap = Me.Master
                strParametros = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                EncabezadoAudap.CargarMenu("0404", 8, strParametros, CInt(Request.Item("idEstudio")), CInt(Request.Item("IdEmpresa")))
                EncabezadoAudap.RutaPagina(Request("id"), strParametros)
            Else
                EncabezadoAudap = Me.Master
                Dim strParametros As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                EncabezadoAudap.CargarMenu("0403", 8, strParametros, 0, Me.lblIdEmpresa.Text)
                EncabezadoAudap.RutaPagina("0403020105", strParametros)
            End If
            ' Runs last because it needs lblIdEmpresa already set.
            Me.Permisos()
        End If

        ' Runs on postbacks too. It rebuilds the fields from the label text, for example
        ' lblIdEstudio "12" gives idEstudio 12.
        If lblIdOficina.Text <> "" Then
            idOficina = CInt(lblIdOficina.Text)
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If
        If Me.lblIdPlanMejoramientoAmenaza.Text <> "" Then
            idPlanMejoramientoAmenaza = CInt(Me.lblIdPlanMejoramientoAmenaza.Text)
        End If
        If Me.lblIdAcciontratamiento.Text <> "" Then
            idAcciontratamiento = CInt(Me.lblIdAcciontratamiento.Text)
        End If
        If Me.lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = CInt(Me.lblConfiguracionFuncionarios.Text)
        End If
    End Sub

    ''' <summary>
    ''' Reads idPerfil from the first row that PerfilUsuario returns for the session user and this
    ''' company, and fails when that table has no rows. Lider_del_equipo, Gestor_de_empresa, 6 and
    ''' 17 lose both buttons. Consultor keeps them only in module mode. Any other profile keeps the
    ''' states set in the markup.
    ''' </summary>
    Private Sub Permisos()
        Dim dao As New ConfiguracionEmpresa.DaoUsuario()
        Dim ds = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim PerfilUsuario = ds.Tables(0).Rows(0).Item("idPerfil")

        If (PerfilUsuario = Sesion.perfilEnum.Lider_del_equipo Or PerfilUsuario = Sesion.perfilEnum.Gestor_de_empresa Or PerfilUsuario = 6 Or PerfilUsuario = 17) Then
            Me.btnAgregarOficina.Enabled = False
            Me.btnAdicionarOtraOficina.Enabled = False
        ElseIf PerfilUsuario = Sesion.perfilEnum.Consultor Then
            Me.btnAgregarOficina.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
            Me.btnAdicionarOtraOficina.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
        End If
    End Sub
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Uses the first row of the area data to show the name with a ": " prefix, and replaces
    ''' lblIdEmpresa with the area's company before loading that company's name.
    ''' </summary>
    Private Sub CargarArea(ByVal IdArea As Integer)
        Dim dsAreaOrganizacional As DsAreaOrganizacional
        Dim cea As IConfiguracionEmpresa
        cea = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        dsAreaOrganizacional = cea.CargarAreaOrganizacional(IdArea)
        Me.lblNombreArea.Text = ":  " & dsAreaOrganizacional.TblAreaOrganizacional(0).nombreArea
        Me.lblIdEmpresa.Text = dsAreaOrganizacional.TblAreaOrganizacional(0).idEmpresa
        Me.CargarNombreEmpresa(lblIdEmpresa.Text)
    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim cea As IConfiguracionEmpresa
        cea = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = cea.CargarEmpresa(idEmpresa)
        Me.lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Fills both text boxes and lblIdArea from the first office row. A zone is selected only when
    ''' idZona is nonzero. If that value is not in the dropdown, for example because the list was
    ''' never bound, the assignment throws and is swallowed, so the page still loads with no zone
    ''' chosen.
    ''' </summary>
    Private Sub CargarOficina(ByVal IdOficina As Integer)
        Dim cea As IConfiguracionEmpresa
        cea = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsOficina As DsOficina
        dsOficina = cea.CargarOficina(IdOficina)
        txtNombreOficina.Text = dsOficina.TblOficina(0).nombreOficina
        txtDescripcionOficina.Text = dsOficina.TblOficina(0).descripcionOficina
        Me.lblIdArea.Text = dsOficina.TblOficina(0).idArea

        If dsOficina.TblOficina(0).idZona <> 0 Then
            Try
                drpZona.SelectedValue = dsOficina.TblOficina(0).idZona
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Binds the company's zones with nombreZona as text and idZona as value, then hands the list
    ''' to WebCambios.adicionaVacioADropDown. A blank selected value is later saved as zone 0.
    ''' </summary>
    Private Sub CargarComboZona()
        Dim cea As IConfiguracionEmpresa
        cea = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsZonas As DsZonaGeografica
        dsZonas = cea.ConsultarZonas(CInt(Me.lblIdEmpresa.Text))
        drpZona.DataSource = dsZonas
        drpZona.DataTextField = dsZonas.TblZonaGeografica.nombreZonaColumn.ColumnName
        drpZona.DataValueField = dsZonas.TblZonaGeografica.idZonaColumn.ColumnName
        drpZona.DataBind()
        WebCambios.adicionaVacioADropDown(drpZona)
    End Sub
#End Region

    Protected Sub btnAgregarOficina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarOficina.Click
        ' IsValid includes the two server-side length validators below.
        If Page.IsValid Then
            AgregarOficina()
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh one-row dataset from the form instead of editing the loaded one.
    ''' </summary>
    Private Sub AgregarOficina()
        Dim cea As IConfiguracionEmpresa
        Dim dsOficina As New DsOficina
        dsOficina.TblOficina.AddTblOficinaRow(dsOficina.TblOficina.NewTblOficinaRow)
        If lblIdOficina.Text <> "" Then
            dsOficina.TblOficina(0).idOficina = CInt(lblIdOficina.Text)
        Else
            dsOficina.TblOficina(0).idOficina = 0
        End If
        dsOficina.TblOficina(0).idArea = lblIdArea.Text
        dsOficina.TblOficina(0).nombreOficina = txtNombreOficina.Text
        dsOficina.TblOficina(0).descripcionOficina = txtDescripcionOficina.Text
        ' With no selection (index -1), idZona is not assigned and keeps the row's default.
        If drpZona.SelectedIndex > -1 Then
            If drpZona.SelectedValue.Trim <> "" Then
                dsOficina.TblOficina(0).idZona = drpZona.SelectedValue
            Else
                dsOficina.TblOficina(0).idZona = 0
            End If
        End If
        ' Every save sets codigo to 0 and creadaPorUsuario to True.
        dsOficina.TblOficina(0).codigo = 0
        dsOficina.TblOficina(0).creadaPorUsuario = True
        cea = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Try
            ' On success the save button is hidden and "add another" is shown. An
            ' ExceptionLogicaNegocio shows its errors and restores the save button, and any other
            ' exception propagates.
            cea.GuardarOficina(dsOficina)
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = True
            Me.btnAgregarOficina.Visible = False
            Me.btnAdicionarOtraOficina.Visible = True
        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            Me.btnAgregarOficina.Visible = True
            Me.btnAdicionarOtraOficina.Visible = False

        End Try
    End Sub

    ''' <summary>
    ''' Response.Redirect(url) ends the response, so the first matching branch wins: plan context,
    ''' then ConfiguracionFuncionarios, then the plain reload. IdOficina is never passed, so the
    ''' reloaded page starts with empty fields for a new entry.
    ''' </summary>
    Protected Sub btnAdicionarOtraOficina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtraOficina.Click
        If Me.lblIdPlanMejoramientoAmenaza.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then
                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & Request("idEstudio") & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
            Else
                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdPlanMejoramientoAmenaza=" & Me.lblIdPlanMejoramientoAmenaza.Text & "&IdAccionTratamiento=" & Me.lblIdAcciontratamiento.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
        If Me.lblConfiguracionFuncionarios.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then
                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & Request("idEstudio") & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
            Else
                Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&ConfiguracionFuncionarios=" & Me.lblConfiguracionFuncionarios.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&IdEstudio=" & Request("idEstudio") & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
        Else
            Response.Redirect("EditarOficina.aspx?IdArea=" & Me.lblIdArea.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    ''' <summary>
    ''' Valid when the text length fits txtDescripcionOficina.MaxLength as judged by
    ''' NumeroCaracteresEsValido. The error text is rebuilt each time with that limit filled into
    ''' the resource string.
    ''' </summary>
    Protected Sub cvDescripcionOficina_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionOficina.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtDescripcionOficina.MaxLength)
        Me.cvDescripcionOficina.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtDescripcionOficina.MaxLength)
    End Sub

    ''' <summary>
    ''' Opens zone maintenance for this company, and also passes the study, the "modulo=AR" flag and
    ''' the route id when in module mode.
    ''' </summary>
    Protected Sub btnMantenimientoZonas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoZonas.Click
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarZona.aspx?IdEstudio=" & Request("idEstudio") & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id"))
        Else
            Response.Redirect("EditarZona.aspx?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    ''' <summary>
    ''' Same length rule as the description validator, applied to the name box and its MaxLength.
    ''' </summary>
    Protected Sub cvNombreOficina_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreOficina.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtNombreOficina.MaxLength)
        Me.cvNombreOficina.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtNombreOficina.MaxLength)
    End Sub
End Class
