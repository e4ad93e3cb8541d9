Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Shows a company's macroprocess and saves it, either as an existing one or as a new one. On the
''' first request it reads the company id and, if given, a macroprocess id from the request. It then
''' fills the company name, the master page menu and breadcrumb, and the form fields through the
''' configuration service. Hidden labels carry the company and type ids across postbacks. The user's
''' profile, read through the user DAO, decides whether the save and "add another" buttons are shown
''' and whether they are enabled. On save, every validator must pass before the form is copied into
''' a one-row DsMacroproceso and handed to GuardarMacroproceso.
''' </summary>
Public Class EditarMacroproceso
    Inherits BasePage

#Region "Atributos"
    ''' <summary>
    ''' Assigned only during the first load when IdMacroproceso is present; it is not kept across
    ''' postbacks, so the save handler reads the id from the request again.
    ''' </summary>
    Dim idMacroproceso As Integer
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on every request; only the save handler's catch block shows it again.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' Kept in the label's view state so later postbacks reuse the company id; CInt throws
            ' on a missing or non-numeric IdEmpresa.
            lblIdEmpresa.Text = Request("IdEmpresa")
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))

            'Se carga el menu de la aplicación parala páginas secundarias, deben ir esas dos líneas de este bloque
            'para que carge correctamente el menu y para que permita que las paginas secundarias puedan enlazar a 
            'las anteriores y no permita que las paginas anteriores enlacen con las paginas secundarias por el sitemap
            Dim oMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' With IdEmpresa=5 and idUsuario=3 this gives "?idEmpresa=5&idUsuario=3", passed to
            ' both menu and breadcrumb so their links keep the same company and user.
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            oMaster.CargarMenu("0403", 8, parametros, 0, CInt(lblIdEmpresa.Text))
            oMaster.RutaPagina("0403020102", parametros)

            ' Both checks read the same key, so either both blocks run or neither does; when
            ' neither runs, the fields stay empty for a new entry.
            If Not IsNothing(Request.Params("IdMacroproceso")) Then
                CargarMacroproceso(CInt(Request.Params("IdMacroproceso")))
            End If

            If Not IsNothing(Request("IdMacroproceso")) Then
                idMacroproceso = CInt(Request("IdMacroproceso"))
                CargarMacroproceso(idMacroproceso)
            End If

            Dim daoPerfilUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
            Dim datosPerfilUsuario As DataSet
            ' Requires a Sesion object under DATOS_SESION; only the first row's idPerfil is used,
            ' so an empty result makes the index fail.
            datosPerfilUsuario = daoPerfilUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
            ' Both buttons are visible only for profile id 16; Permisos, called next, can still
            ' disable them.
            btnAgregarMacroproceso.Visible = (datosPerfilUsuario.Tables(0).Rows(0)("idPerfil") = 16)
            btnAdicionarOtroMacro.Visible = btnAgregarMacroproceso.Visible
            Permisos()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the profile and disables both buttons for the consultant, team leader and company
    ''' manager profiles and for ids 6 and 17; it only turns Enabled off and never changes
    ''' visibility.
    ''' </summary>
    Private Sub Permisos()
        Dim daoPerfilUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim datosPerfilUsuario As DataSet
        datosPerfilUsuario = daoPerfilUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil As Object = datosPerfilUsuario.Tables(0).Rows(0)("idPerfil")

        If (idPerfil = Sesion.perfilEnum.Consultor OrElse _
                idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse _
                idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse _
                idPerfil = 6 OrElse _
                idPerfil = 17) Then
            btnAgregarMacroproceso.Enabled = False
            btnAdicionarOtroMacro.Enabled = False
        End If

    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa
        ServicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa
        empresa = ServicioConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the first company row, so an id with no company makes the index fail.
        lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Private Function CargarNombreTipoMacroproceso(ByVal IdTipoMacroproceso As Integer) As String
        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa
        ServicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim Tipomacroproceso As DsTipoMacroproceso
        Tipomacroproceso = ServicioConfiguracionEmpresa.CargarTipoMacroproceso(IdTipoMacroproceso)
        Return Tipomacroproceso.TblTipoMacroproceso(0).NOMBRETIPO
    End Function

    ''' <summary>
    ''' Fills the four text fields from the first row and stores the type id in a label, because
    ''' saving an existing macroprocess writes that type id back.
    ''' </summary>
    Private Sub CargarMacroproceso(ByVal IdMacroproceso As Integer)
        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa
        ServicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim macroproceso As DsMacroproceso = ServicioConfiguracionEmpresa.CargarMacroproceso(IdMacroproceso)
        txtDescripcionMacroproceso.Text = macroproceso.TblMacroproceso(0).DESCRIPCIONMACROPROCESO
        txtDetalleMacroproceso.Text = macroproceso.TblMacroproceso(0).DETALLEMACROPROCESO
        txtObjetivo.Text = macroproceso.TblMacroproceso(0).OBJETIVO
        txtResponsable.Text = macroproceso.TblMacroproceso(0).RESPONSABLE
        lblIdTipoMacroproceso.Text = CStr(macroproceso.TblMacroproceso(0).IDTIPOMACRO)
    End Sub

    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarMacroproceso.Click
        ' Stops before building the row if any validator failed, including the server-side length
        ' checks below.
        If Not Page.IsValid Then Exit Sub

        Dim dsMacroproceso As New DsMacroproceso
        ' The typed dataset starts empty; one new row is added so every index 0 assignment below
        ' targets it.
        dsMacroproceso.TblMacroproceso.AddTblMacroprocesoRow(dsMacroproceso.TblMacroproceso.NewTblMacroprocesoRow)

        ' With no IdMacroproceso in the request the label becomes empty and the else branch is
        ' taken.
        lblIdMacroproceso.Text = Request.Params("IdMacroproceso")
        If lblIdMacroproceso.Text <> "" Then
            ' Existing macroprocess: keeps its id and the type id stored when it was loaded.
            dsMacroproceso.TblMacroproceso(0).IDMACROPROCESO = CInt(lblIdMacroproceso.Text)
            dsMacroproceso.TblMacroproceso(0).IDTIPOMACRO = CInt(lblIdTipoMacroproceso.Text)
        Else
            ' New entry: both ids are sent as 0.
            dsMacroproceso.TblMacroproceso(0).IDMACROPROCESO = 0
            dsMacroproceso.TblMacroproceso(0).IDTIPOMACRO = 0
        End If

        lblIdEmpresa.Text = Me.lblIdEmpresa.Text

        dsMacroproceso.TblMacroproceso(0).IDEMPRESA = CInt(lblIdEmpresa.Text)
        dsMacroproceso.TblMacroproceso(0).DESCRIPCIONMACROPROCESO = txtDescripcionMacroproceso.Text
        dsMacroproceso.TblMacroproceso(0).DETALLEMACROPROCESO = txtDetalleMacroproceso.Text
        dsMacroproceso.TblMacroproceso(0).OBJETIVO = txtObjetivo.Text
        dsMacroproceso.TblMacroproceso(0).RESPONSABLE = txtResponsable.Text

        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa
        ServicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Try
            ' Only ExceptionLogicaNegocio is caught and shown through ucErroresLN; any other
            ' exception leaves this handler.
            ServicioConfiguracionEmpresa.GuardarMacroproceso(dsMacroproceso)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            ' After a successful save only "add another" stays visible; on failure the buttons are
            ' switched back.
            btnAgregarMacroproceso.Visible = False
            btnAdicionarOtroMacro.Visible = True
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarMacroproceso.Visible = True
            btnAdicionarOtroMacro.Visible = False
        End Try
    End Sub

    Protected Sub btnAdicionarOtroMacro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroMacro.Click
        ' Reloads the page with only the company and user in the query string, so no
        ' IdMacroproceso is present and the form starts blank.
        Response.Redirect("EditarMacroproceso.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub cvNombreMacroproceso_servervalidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreMacroproceso.ServerValidate
        ' Length is checked against the text box MaxLength through WebCambios; the message is set
        ' whatever the result, so a MaxLength of 100 fills the lblMaximoCaracter resource with
        ' 100.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionMacroproceso.MaxLength)
        cvNombreMacroproceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDescripcionMacroproceso.MaxLength)
    End Sub

    Protected Sub cvObjetivo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvObjetivo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtObjetivo.MaxLength)
        cvObjetivo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtObjetivo.MaxLength)
    End Sub

    Protected Sub cvResponsable_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvResponsable.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtResponsable.MaxLength)
        cvResponsable.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtResponsable.MaxLength)
    End Sub

    Protected Sub cvDetalleMacroproceso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleMacroproceso.ServerValidate
        Dim numeroCaracteres As Integer
        numeroCaracteres = args.Value.Length
        ' Same rule written out here: with MaxLength 250, a 251-character value fails and sets the
        ' message, which is set only on failure.
        If numeroCaracteres > txtDetalleMacroproceso.MaxLength Then
            args.IsValid = False
            cvDetalleMacroproceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDetalleMacroproceso.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

End Class
