Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Shows and saves one email address of a company employee. On first load it takes the company,
''' employee, email and configuration ids from the query string, fills labels and the text box
''' through the IConfiguracionEmpresa service, builds the master menu and sets button states by user
''' profile. The Integer fields are lost between requests, so Page_Load copies idCorreo and
''' configuracionFuncionarios back from their labels on every request, and the click handlers rely
''' on that. Saving sends a one-row DsCorreo to GuardarCorreo, while modifying and cancelling
''' redirect and carry the same context parameters.
''' </summary>
Public Class EditarCorreo
    Inherits BasePage
    Private idCargo, idCorreo, configuracionFuncionarios As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs on every request before any click handler, so btnModificar shows only in the
        ' response of a successful save, where btnAceptar_Click makes it visible again.
        ucErroresLN.Visible = False
        btnModificar.Visible = False

        Dim menu As EncabezadoAudap
        Dim rutaGestionCorreoSinEstudio, rutaGestionCorreoConEstudio As String

        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
            End If
            'Carga el menu
            If Not IsNothing(Request("modulo")) Then
                menu = Master
                rutaGestionCorreoConEstudio = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                menu.CargarMenu("0404", 8, rutaGestionCorreoConEstudio, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
                menu.RutaPagina(Request("id"), rutaGestionCorreoConEstudio)
            Else
                menu = Master
                rutaGestionCorreoSinEstudio = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                ' This uses the label set from IdEmpresa, so without that parameter CInt gets an
                ' empty string and throws.
                menu.CargarMenu("0403", 8, rutaGestionCorreoSinEstudio, 0, CInt(lblIdEmpresa.Text))
                menu.RutaPagina("0403020107", rutaGestionCorreoSinEstudio)
            End If
            'Fin Menu
            If Not IsNothing(Request("IdFuncionario")) Then
                lblIdFuncionario.Text = Request("IdFuncionario")
                CargarFuncionario(CInt(lblIdFuncionario.Text))
            End If
            ' With IdCorreo present the employee is read from the email record, and this replaces
            ' any IdFuncionario value and name loaded just above.
            If Not IsNothing(Request("IdCorreo")) Then
                idCorreo = CInt(Request("IdCorreo"))
                Call CargarCorreo(idCorreo)
                lblIdFuncionario.Text = CargarNombreFuncionario(idCorreo)
            End If
            ' With no IdCorreo the field is still 0, so the label holds "0" and a later save sends
            ' 0 as the id instead of using the empty-label branch.
            lblIdCorreo.Text = idCorreo
            If Not IsNothing(Request("ConfiguracionFuncionarios")) Then
                configuracionFuncionarios = CInt(Request("ConfiguracionFuncionarios"))
                lblConfiguracionFuncionarios.Text = Request("ConfiguracionFuncionarios")
            End If

            ' Called last because Permisos passes lblIdEmpresa.Text, which is filled only above.
            Permisos()
        End If

        ' Runs on postbacks too, so the click handlers see the values stored on first load.
        If lblIdCorreo.Text <> "" Then
            idCorreo = CInt(lblIdCorreo.Text)
        End If

        If lblConfiguracionFuncionarios.Text <> "" Then
            configuracionFuncionarios = CInt(lblConfiguracionFuncionarios.Text)
        End If
    End Sub
    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim ds As DataSet

        'Cargar perfil del usuario logueado
        ds = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        ' Reads the profile from the first row only. A profile that matches no case leaves both
        ' buttons as the markup sets them.
        Select Case ds.Tables(0).Rows(0).Item("idPerfil")
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17 'Errores, Consultas, OPerarios boton nuevo
                btnAceptar.Enabled = False
                btnModificar.Enabled = False
            Case Sesion.perfilEnum.Consultor
                ' A consultant can act only inside a module: no "modulo" parameter gives False,
                ' and for example modulo=AR gives True.
                btnAceptar.Enabled = IIf(String.IsNullOrEmpty(Request("modulo")), False, True)
                btnModificar.Enabled = IIf(String.IsNullOrEmpty(Request("modulo")), False, True)
        End Select
    End Sub
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim logicaNegocios As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        'Recuperamos los datos de la empresa que se van a editar
        ds = logicaNegocios.CargarEmpresa(IdEmpresa)
        'Mostramos los datos de la empresa
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub
    Private Sub CargarFuncionario(ByVal IdFuncionario As Integer)
        Dim logicanegocios As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsFuncionario
        ds = logicanegocios.ConsultarFuncionario(IdFuncionario)
        lblNombreFunc.Text = ds.TblFuncionario(0).nombreFuncionario
    End Sub
    ''' <summary>
    ''' Writes the employee's name and id into the labels and returns that id, read back from
    ''' lblIdFuncionario.
    ''' </summary>
    Private Function CargarNombreFuncionario(ByVal IdCorreo As Integer) As Integer
        Dim logicanegocios As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsFuncionario
        ds = logicanegocios.ObtenerNombreFuncionarioPorIdCorreo(IdCorreo)
        lblNombreFunc.Text = ds.TblFuncionario(0).nombreFuncionario
        lblIdFuncionario.Text = ds.TblFuncionario(0).idFuncionario
        Return CInt(lblIdFuncionario.Text)
    End Function
    Private Sub CargarCorreo(ByVal IdCorreo As Integer)
        Dim logicaNegocio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsCorreo
        ds = logicaNegocio.ConsultarCorreoPorIdCorreo(IdCorreo)
        txtCorreo.Text = ds.TblCorreo(0).direccionCorreo
    End Sub
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If Not Page.IsValid Then Exit Sub
        Dim ds As New DsCorreo

        ' Builds the single row, index 0, that the following lines fill.
        ds.TblCorreo.AddTblCorreoRow(ds.TblCorreo.NewTblCorreoRow)
        If lblIdCorreo.Text <> "" Then
            ds.TblCorreo(0).idCorreo = CInt(lblIdCorreo.Text)
        Else
            ds.TblCorreo(0).idCorreo = 0
        End If
        ds.TblCorreo(0).idFuncionario = CInt(lblIdFuncionario.Text)
        ds.TblCorreo(0).direccionCorreo = txtCorreo.Text
        Dim logicaNegocios As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Try
            ' The id returned by GuardarCorreo replaces the label value. The next postback's
            ' Page_Load loads it into idCorreo, which btnModificar_Click puts in its redirect.
            lblIdCorreo.Text = logicaNegocios.GuardarCorreo(ds)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAceptar.Visible = False
            btnModificar.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAceptar.Visible = True
            btnModificar.Visible = False
        End Try
    End Sub
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModificar.Click

        ' Response.Redirect ends the request by default, so the block below runs only when no
        ' configuration value was stored.
        If lblConfiguracionFuncionarios.Text <> "" Then
            If Not IsNothing(Request("modulo")) Then
                ' Keeps the module, study and breadcrumb parameters so the reloaded page rebuilds
                ' the same menu.
                Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdCorreo=" & idCorreo & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario") + "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
            Else
                Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdCorreo=" & idCorreo & "&ConfiguracionFuncionarios=" & lblConfiguracionFuncionarios.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdCorreo=" & idCorreo & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("EditarCorreo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdCorreo=" & idCorreo & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub
    ''' <summary>
    ''' Goes back to the employee editor for the employee in lblIdFuncionario, keeping the module
    ''' context when there is one.
    ''' </summary>
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & lblIdFuncionario.Text & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&id=" & Request("id") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("EditarFuncionario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdFuncionario=" & lblIdFuncionario.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub
    Protected Sub cvCorreo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCorreo.ServerValidate
        ' The check compares the entered length with the text box MaxLength, and the message is
        ' given that same limit whether or not the value passes.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCorreo.MaxLength)
        cvCorreo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCorreo.MaxLength)
    End Sub
End Class
