Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data

Partial Class audCaracterizacionAplicacionB
    Inherits BasePage


#Region "Declaraciones"
    ''' <summary>
    ''' Page fields do not survive between requests, so idEmpresa and idEstudio are rebuilt on every
    ''' request. On first load they come from the query string. On postbacks they come back from the
    ''' labels lblIdEmpresa and lblIdEstudio.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    Private idTipoEstudio As Integer
#End Region

#Region "Eventos"

    ''' <summary>
    ''' On first load the handler builds the menu and binds the area grid, prefills any saved
    ''' characterization and shows the company and study names. It then stores the ids in labels. On
    ''' every request it restores the fields from those labels, sets the caption and checks
    ''' permissions.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' The menu receives the current context as a query string, for example
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12", so its links keep the same company, user
            ' and study.
            Dim url As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            Dim prueba As EncabezadoAudap = Master
            prueba.CargarMenu("0404", 8, url, Request.Item("idEstudio"), Request.Item("IdEmpresa"))

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                Me.idEmpresa = Request.Item("IdEmpresa")
            End If

            ' idEmpresa must already be set here because LlenarDatosAreas receives it. idEstudio
            ' must be assigned before that call too, since LlenarDatosAreas reads the field
            ' idEstudio rather than a parameter.
            If Not IsNothing(Request.Item("IdEstudio")) Then
                Me.idEstudio = Request.Item("IdEstudio")
                LlenarDatosAreas(Me.idEmpresa)
                ' Text boxes are prefilled only when a characterization already exists. Otherwise
                ' lblIdAplicacion stays empty, and a later save sends id 0.
                If ExisteCaracterizacion(Request.Item("IdEstudio")) Then
                    CargarCaracterizacionAplicacion(Request.Item("IdEstudio"))
                End If
                obtenerNombreEmpresaAndEstudio(idEstudio)
            End If

            ' These labels carry the ids across postbacks, because the query-string branch above
            ' runs only on first load.
            lblIdEmpresa.Text = Request.Item("IdEmpresa")
            lblIdEstudio.Text = Request.Item("IdEstudio")
        End If
        ' The label text is converted to Integer by implicit Visual Basic conversion, so text that
        ' is not numeric throws here.
        If lblIdEmpresa.Text <> "" Then
            Me.idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            Me.idEstudio = lblIdEstudio.Text
        End If

        lblDependenciaUsuaria.Text = Me.GetLocalResourceObject("lblDependenciaUsuaria") &
                            GetGlobalResourceObject("Idioma", "lblAsterisco")

        ' The check runs on every request, including postbacks, so btnGuardar is disabled again
        ' each time for the restricted profiles.
        validarPermisos()
    End Sub

    ''' <summary>
    ''' The check reads the profile of the session user for the query-string company. No profile
    ''' rows sends the user to the no-permission page. If the first row's idPerfil is
    ''' Gestor_de_empresa, Lider_del_equipo or 17, the save button is disabled.
    ''' </summary>
    Public Sub validarPermisos()
        Dim oDaoUsuario As DaoUsuario
        Dim dsPerfil As Data.DataSet
        oDaoUsuario = New DaoUsuario()
        ' The session must hold a Sesion object under WebCambios.DATOS_SESION. Otherwise reading
        ' IdUsuario fails.
        dsPerfil = oDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request.Item("idEmpresa"), 0)

        If dsPerfil.Tables(0).Rows.Count = 0 Then
            ' The single-argument Response.Redirect ends the response, so the profile comparison
            ' below is not reached when the table is empty.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Or, unlike OrElse, evaluates all three comparisons.
        If dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0)("idPerfil") = 17 Then
            btnGuardar.Enabled = False
        End If
    End Sub

    Private Sub LlenarDatosAreas(ByVal idEmpresa As Integer)
        Dim dsAreas As DsEstudioArea
        Dim dataManager As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsAreas = dataManager.ConsultarAreasEstudios(idEstudio, idEmpresa)
        ' When the study has no areas, the grid is hidden and lblNoArea is shown instead.
        If dsAreas.Tables(0).Rows.Count <= 0 Then
            gvListaArea.Visible = False
            lblNoArea.Visible = True
        Else
            ' DataBind raises gvListaArea_RowDataBound for each row, and that handler pre-checks
            ' the areas already linked to the study.
            gvListaArea.DataSource = dsAreas
            gvListaArea.DataBind()
            gvListaArea.Visible = True
            lblNoArea.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The function has no declared return type, so it returns Object. The caller's If converts
    ''' that value to Boolean implicitly.
    ''' </summary>
    Private Function ExisteCaracterizacion(ByVal idEstudio As Integer)
        Dim dataManager As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Return dataManager.ConsultarExistenciaCaracterizacion(idEstudio)
    End Function

    ''' <summary>
    ''' The method fills the controls from the first row of TblAplicacion. Keeping idAplicacion in
    ''' lblIdAplicacion lets a later save target the existing record. Any exception, including an
    ''' empty table, is swallowed, and controls already set keep their values.
    ''' </summary>
    Private Sub CargarCaracterizacionAplicacion(ByVal idEstudio As Integer)
        Dim dsAplicacion As DsAplicacion
        Dim dataManager As ISistemaGestionRiesgosEtapaUno =
            LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Try
            dsAplicacion = dataManager.CargarAplicacion(idEstudio)
            lblIdAplicacion.Text = dsAplicacion.TblAplicacion(0).idAplicacion
            lblIdEstudio.Text = dsAplicacion.TblAplicacion(0).idEstudio
            txtInterna.Text = dsAplicacion.TblAplicacion(0).normatividadInterna
            txtExterna.Text = dsAplicacion.TblAplicacion(0).normatividadExterna
            txtIndicador.Text = dsAplicacion.TblAplicacion(0).indicador
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Page.IsValid includes the three server-side length validators below.
    ''' </summary>
    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If Page.IsValid Then
            GuardarCaracterizacionAplicacion()
        End If
    End Sub

   
    ''' <summary>
    ''' The method builds a one-row application DataSet and an area DataSet from the grid, then
    ''' sends both in a single service call.
    ''' </summary>
    Private Sub GuardarCaracterizacionAplicacion()
        Dim dsAplicacion As New DsAplicacion
        Dim dsEstudioArea As New DsEstudioArea

        ' An empty row is added first so that TblAplicacion(0) exists for the assignments that
        ' follow.
        dsAplicacion.TblAplicacion.AddTblAplicacionRow(dsAplicacion.TblAplicacion.NewTblAplicacionRow)
        ' An empty lblIdAplicacion means nothing was loaded, and id 0 marks the application record
        ' as new.
        If lblIdAplicacion.Text <> "" Then
            dsAplicacion.TblAplicacion(0).idAplicacion = lblIdAplicacion.Text
        Else
            dsAplicacion.TblAplicacion(0).idAplicacion = 0
        End If
        dsAplicacion.TblAplicacion(0).idEstudio = lblIdEstudio.Text
        dsAplicacion.TblAplicacion(0).normatividadInterna = txtInterna.Text
        dsAplicacion.TblAplicacion(0).normatividadExterna = txtExterna.Text

        dsAplicacion.TblAplicacion(0).indicador = txtIndicador.Text
        Dim chkSeleccion As CheckBox
        Dim i As Integer = 0
        Dim idUsuario As Integer
        idUsuario = CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario
        ' Only data rows are processed. Header and footer rows are skipped.
        For Each filaDatos As GridViewRow In gvListaArea.Rows
            If filaDatos.RowType = DataControlRowType.DataRow Then
                Dim lblIdEstudioArea As Label
                chkSeleccion = filaDatos.FindControl("chkArea")
                lblIdEstudioArea = filaDatos.FindControl("lblIdEstudioArea")

                ' A row is sent if it is checked now or was already linked. For example, an
                ' unchecked row whose lblIdEstudioArea is "5" is sent with idEstudioArea 5 and
                ' seleccionado False. An unchecked row showing "0" is skipped.
                If chkSeleccion.Checked = True Or lblIdEstudioArea.Text <> "0" Then
                    ' i counts only the rows added, so TblEstudioArea(i) addresses the row just
                    ' appended, not the grid index.
                    dsEstudioArea.TblEstudioArea.AddTblEstudioAreaRow(dsEstudioArea.TblEstudioArea.NewTblEstudioAreaRow)
                    If lblIdEstudioArea.Text <> "0" Then
                        dsEstudioArea.TblEstudioArea(i).idEstudioArea = lblIdEstudioArea.Text
                    Else
                        dsEstudioArea.TblEstudioArea(i).idEstudioArea = 0
                    End If
                    Dim idAreaO As Integer
                    ' The area id is read from the text of the second cell, which must hold a
                    ' number for the Integer conversion to succeed.
                    idAreaO = filaDatos.Cells(1).Text
                    dsEstudioArea.TblEstudioArea(i).idArea = idAreaO
                    dsEstudioArea.TblEstudioArea(i).idEstudio = idEstudio
                    dsEstudioArea.TblEstudioArea(i).seleccionado = chkSeleccion.Checked
                    dsEstudioArea.TblEstudioArea(i).idUsuario = idUsuario
                    i += 1
                End If


            End If
        Next

        Dim dataManager As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Try
            ' On success the save and cancel buttons are hidden and modify and back are shown. An
            ' ExceptionLogicaNegocio is listed in ucErroresLN and keeps save available. Other
            ' exception types are not caught here.
            dataManager.GuardarCaracterizacionAplicacionB(dsAplicacion, dsEstudioArea)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnGuardar.Visible = False
            btnModificar.Visible = True
            btnCancelar.Visible = False
            btnVolver.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnModificar.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' A lblIdEstudioArea value other than "0" means the area is already linked to the study, so
    ''' its checkbox starts checked.
    ''' </summary>
    Protected Sub gvListaArea_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaArea.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkSeleccion As CheckBox
            chkSeleccion = e.Row.FindControl("chkArea")
            Dim lblIdEstudioArea As Label

            lblIdEstudioArea = e.Row.FindControl("lblIdEstudioArea")

            If lblIdEstudioArea.Text <> "0" Then
                chkSeleccion.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Request("id") searches the query string, form, cookies and server variables. The navigation
    ''' redirects pass it along together with the current ids.
    ''' </summary>
    Protected Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Response.Redirect("CaracterizacionAplicacionB.aspx?IdEstudio=" & idEstudio & "&IdEmpresa=" & idEmpresa & "&Id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnVolver_Click(sender As Object, e As EventArgs) Handles btnVolver.Click
        Response.Redirect("EstablecerMarcoReferencia.aspx?IdEstudio=" & idEstudio & "&IdEmpresa=" & idEmpresa & "&Id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' The user is returned to whatever URL is stored under the session key paginaVolver.
        Response.Redirect(Session("paginaVolver"))
    End Sub

    Protected Sub btnAreas_Click(sender As Object, e As EventArgs) Handles btnAreas.Click
        Response.Redirect("~/Configuracion/ListarAreasOrganizacionales.aspx?IdEstudio=" & idEstudio & "&IdEmpresa=" & idEmpresa & "&Caracter=Aplicacion" & "&Id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
   
    ''' <summary>
    ''' The entered length is compared with the text box MaxLength through
    ''' WebCambios.NumeroCaracteresEsValido. The message inserts the limit, so a MaxLength of 500
    ''' puts 500 into lblMaximoCaracter. The two validators below follow the same pattern.
    ''' </summary>
    Protected Sub cvInterna_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvInterna.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtInterna.MaxLength)
        Me.cvInterna.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"),
                                          Me.txtInterna.MaxLength)
    End Sub

    Protected Sub cvExterna_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvExterna.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtExterna.MaxLength)
        Me.cvExterna.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"),
                                          Me.txtExterna.MaxLength)
    End Sub

    Protected Sub cvIndicador_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvIndicador.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtIndicador.MaxLength)
        Me.cvIndicador.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"),
                                          Me.txtIndicador.MaxLength)
    End Sub

#End Region

    Protected Sub lnkAnterior_Click(sender As Object, e As EventArgs) Handles lnkAnterior.Click
        Response.Redirect("audCaracterizacionAplicacionA.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio &
                  "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' The company and study names come from the first row of TblEstudio, so the study must return
    ''' at least one row.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim dataManager As ISistemaGestionRiesgosEtapaUno =
             LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio
        dsEstudio = dataManager.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub



End Class
