Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Telerik.ReportViewer.WebForms
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Microsoft.VisualBasic
Imports System.Web.UI.WebControls.WebControl
Imports System.Web
Imports System.Web.HttpRequest
Imports System.Web.HttpResponse
Imports System.Web.HttpServerUtility
Imports System.Web.UI.Page
''' <summary>
''' Lets a user edit three company reminder messages, coded "RI", "AA" and "RS", each on its own tab
''' of a menu-driven multiview. On the first request, Page_Load builds the master-page menu, seeds
''' default messages, fills each tab's user list, then loads the stored subject, opening paragraph
''' and user. It also builds a central-paragraph preview and checks the license. For each code the
''' same chain runs: the user list is bound, then the stored row picks a user, then that user's
''' profiles are bound. Save buttons persist the edited fields and reload the stored row, and
''' validarPermisos runs on every request and can redirect.
''' </summary>
Public Class ConfiguracionMensajesRecordatorio
    Inherits BasePage


    Public Shared idEmpresa As Integer
    Public Shared idEstudio As Integer


    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The menu item's Value doubles as the view index, so tab values must be numeric and match
        ' the multiview's view order.
        mvEnvioAlertas.ActiveViewIndex = Int32.Parse(e.Item.Value)

        For index = 0 To MenuPestanas.Items.Count - 1
            ' The loop index is an Integer compared with the item's string Value, so Visual Basic
            ' converts between them. All three inner branches do the same thing, so for values 0,
            ' 1 or 2 the clicked tab is made non-selectable, and any other value leaves it as it
            ' was.
            If index = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(index).Selectable = False
                End If

                If e.Item.Value = 1 Then
                    MenuPestanas.Items(index).Selectable = False
                End If
                If e.Item.Value = 2 Then
                    MenuPestanas.Items(index).Selectable = False
                End If
            Else
                ' Every other tab is re-enabled so the user can leave the current view. The shared
                ' success label is hidden whenever there is such a tab, so a message saved on one
                ' tab does not linger after switching.
                MenuPestanas.Items(index).Selectable = True
                lblExito.Visible = False
            End If

        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        'AYR202146 - AYR2021134
        If Page.IsPostBack = False Then
            ' An "Activo" value in the request opens that tab directly; it must be a numeric index
            ' in range for both the multiview and the menu items, or the conversion or indexing
            ' fails.
            If IsNothing(Request("Activo")) = False Then
                mvEnvioAlertas.ActiveViewIndex = Request("Activo")
                MenuPestanas.Items(Request("Activo")).Selected = True
                Dim _master2 As EncabezadoAudap
                _master2 = Me.Master
                Dim strparam2 As String = ""
                ' Request(...) searches the query string, form, cookies and server variables, and
                ' the lookup ignores case, so "IdEmpresa" and "idEmpresa" read the same value.
                strparam2 = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
                ' With a tab requested, the master menu and breadcrumb use different codes than
                ' the default entry below; the same query string goes to both.
                _master2.CargarMenu("00", 0, strparam2, 0, Request("IdEmpresa"))
                'AYR-2020122 Captura de ruta cuando se accede desde el menu líneas de reporte
                _master2.RutaPagina("0404", strparam2)
            ElseIf IsNothing(Request("Activo")) = True Then
                ' With no "Activo" value the first tab opens, and the master page gets the menu
                ' and route codes for entry from the normal menu.
                mvEnvioAlertas.ActiveViewIndex = 0
                MenuPestanas.Items(0).Selected = True
                Dim _master As EncabezadoAudap
                _master = Master
                Dim strparam As String = ""
                strparam = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario")
                _master.CargarMenu("0403", 8, strparam, 0, Request("idEmpresa"))
                'AYR-2020122 captura la ruta cuando se accede desde el menu 
                _master.RutaPagina("04030205", strparam)
            End If
            ' The selected-tab border styles are set only on the first request; after that they
            ' are expected to come back from view state.
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = WebControls.BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = WebControls.BorderStyle.Solid
        End If
        If Not IsPostBack Then
            ' Data loading is skipped entirely when no company id arrives, leaving the lists and
            ' text boxes empty.
            If IsNothing(Request("IdEmpresa")) = False Then
                ''Manejador para mostrar el Nombre de la Empresa
                CargarNombreEmpresa(Request("idEmpresa"))
                ' For each code the user list must be bound before CargarDatosMensaje* runs,
                ' because that method looks the stored user up among the list's items.
                CargarUsuariosResponsablesdeImplantar()
                ' The seeding runs before the three CargarDatosMensaje* calls, which read row 0 of
                ' the stored configuration without checking that a row exists.
                InsertarMensajesPredefinidos()
                CargarDatosMensajeRI()
                ' Each FormarMensaje* call appends to its text box, and these run only on the
                ' first request, so the preview is built once and then kept by view state.
                FormarMensajeRI()
                CargarUsuariosAA()
                CargarDatosMensajeAA()
                FormarMensajeAA()

                CargarUsuariosRS()
                CargarDatosMensajeRS()
                FormarMensajeRS()
                ' Runs after the save buttons have their default state, so a match here can
                ' disable them; its return value is not used by this caller.
                ValidarSihayLicencia()

            End If
        End If
        ' This check sits outside the IsPostBack blocks, so permissions are re-read on every
        ' request, postbacks included.
        validarPermisos()

    End Sub
    ''' <summary>
    ''' Returns 1 when the send buttons were disabled for the demo company, otherwise 0. With one
    ''' license row nothing is checked. With, say, 2 rows and a demo company id of 5, a request for
    ''' company 5 disables all three buttons and returns 1, while company 7 returns 0.
    ''' </summary>
    Public Function ValidarSihayLicencia() As Integer
        Dim Dao As audValidaDemo = New audValidaDemo
        Dim ds As DataSet
        ds = Dao.ConsultarSiExisteLicencia("")
        Dim resultado As Integer = 0
        If ds.Tables(0).Rows.Count > 1 Then
            'Si existe licencia porque tiene mas de un registro en la tabla de Licencia
            Dim ds1 As DataSet
            ds1 = Dao.ConsultarEmpresaDemo("")
            ' Only the first row of the demo-company query is compared, using Visual Basic's loose
            ' comparison between the field and the request string.
            If ds1.Tables(0).Rows(0)("idEmpresa") = Request("idEmpresa") Then
                btnMSGEnviaAlertaAuditorAsignado.Enabled = False
                btnMSGEnviaAlertaResponsableImplantar.Enabled = False
                btnMSGEnviaAlertaResponsableSupervisar.Enabled = False
                resultado += 1
            End If
        End If
        Return resultado
    End Function
    Public Sub validarPermisos()
        Dim Dao As DaoUsuario = New DaoUsuario
        Dim ds As DataSet
        ' The session must hold a Sesion object under WebCambios.DATOS_SESION; the cast fails if
        ' the session has expired or holds another type.
        ds = Dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If ds.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect(url) ends the response, so the row-0 read below is not reached
            ' when the user has no profile for this company.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row decides; for the two listed profile values the three save
        ' buttons are disabled, and other profiles keep whatever state the license check left.
        If ds.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnMSGEnviaAlertaAuditorAsignado.Enabled = False
            btnMSGEnviaAlertaResponsableImplantar.Enabled = False
            btnMSGEnviaAlertaResponsableSupervisar.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Sets the company name label; when the company lookup reports an example company (a result
    ''' above 0), a dash and the localized example label are appended.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        'Dao para cargar los datos de la empresa
        Dim ConfEmpresas As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim Dao As DaoEmpresa = New DaoEmpresa
        Dim resultado As Integer
        Dim empresa As DsEmpresa = ConfEmpresas.CargarEmpresa(IdEmpresa)
        ''Se consulta para el Caso del Ejemplo
        resultado = Dao.EmpresaEjemplo(IdEmpresa)

        ' TblEmpresa(0) is read in both branches, so the company must exist in the loaded data
        ' set.
        If resultado > 0 Then
            lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
        End If
    End Sub
    ''' <summary>
    ''' Writes starting configurations for the three codes, using localized subject and paragraph
    ''' texts, and the first user and profile returned for the company as the sender. The query must
    ''' return at least one row, because row 0 is read directly.
    ''' </summary>
    Public Sub InsertarMensajesPredefinidos()
        Dim da As DaoUsuario = New DaoUsuario
        Dim ds As Data.DataSet
        ds = da.ConsultarUsuarioParaConfigurarInicialmenteMensajesRecordatorio(Request("idEmpresa"))
        'Se aplica cambio para asignar el usuario log como envio de los mensajes (responsable)
        Dim ObjInsertarConfMensajes As audDaoEnvioCorreos = New audDaoEnvioCorreos
        ' The same user and profile pair is passed for all three codes; only the code and the
        ' localized texts differ.
        ObjInsertarConfMensajes.InsertarConfiguracionInicialMensajes("RI", String.Format(GetGlobalResourceObject("idioma", "AsuntoSeguimiento")), String.Format(GetGlobalResourceObject("idioma", "msgRIRecomendacion")), Request("idEmpresa"), ds.Tables(0).Rows(0).Item("idUsuario"), ds.Tables(0).Rows(0).Item("idPerfil"))
        ObjInsertarConfMensajes.InsertarConfiguracionInicialMensajes("AA", String.Format(GetGlobalResourceObject("idioma", "AsuntoSeguimientoAA")), String.Format(GetGlobalResourceObject("idioma", "msgAARecomendacion")), Request("idEmpresa"), ds.Tables(0).Rows(0).Item("idUsuario"), ds.Tables(0).Rows(0).Item("idPerfil"))
        ObjInsertarConfMensajes.InsertarConfiguracionInicialMensajes("RS", String.Format(GetGlobalResourceObject("idioma", "AsuntoSeguimientoRS")), String.Format(GetGlobalResourceObject("idioma", "msgRSRecomendacion")), Request("idEmpresa"), ds.Tables(0).Rows(0).Item("idUsuario"), ds.Tables(0).Rows(0).Item("idPerfil"))
    End Sub
#Region "RI"
    ''' <summary>
    ''' Metodo para cargar los Responsable de Implantar por la Empresa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarUsuariosResponsablesdeImplantar()
        'Metodo para obtener los usuarios Firma por Empresa
        Dim DaoSeguimiento As audDaoPlanSeguimiento = New audDaoPlanSeguimiento
        Dim usuarios As DataSet

        'Se llena el listado de responsables por Sitio
        usuarios = DaoSeguimiento.ConsultarUsuariosFirmaporEmpresa(Request("idEmpresa"), "", "")
        ' Passing empty id and text filters returns every signing user of the company; an empty
        ' result clears the list instead of binding.
        If usuarios.Tables(0).Rows.Count > 0 Then
            drpusuarioResponsableImplantar.DataSource = usuarios
            drpusuarioResponsableImplantar.DataTextField = "nombreCompletoUsuario"
            drpusuarioResponsableImplantar.DataValueField = "idUsuario"
            drpusuarioResponsableImplantar.DataBind()
            drpusuarioResponsableImplantar.Visible = True

            ' After DataBind the first item is selected, so the profile list starts out for the
            ' first user in the list.
            CargarCargosResponsablesImplantar(drpusuarioResponsableImplantar.SelectedValue)
        Else
            drpusuarioResponsableImplantar.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Metodo para cargar los puesto del usuario Responsable de Implantar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarCargosResponsablesImplantar(ByVal idusuario As Integer)

        Dim da As DaoUsuario = New DaoUsuario
        Dim ds As Data.DataSet
        ' The Integer parameter is converted from the dropdown's string SelectedValue. The rows
        ' returned here are the profiles that user holds in this company, bound with the profile
        ' id as the item value.
        ds = da.ConsultarUsuarios(idusuario, Request("idEmpresa"))

        ' Without rows the previous profile items are cleared, so a stale profile cannot be saved
        ' against a different user.
        If ds.Tables(0).Rows.Count > 0 Then
            drpCargoResponsableImplantar.DataSource = ds
            drpCargoResponsableImplantar.DataTextField = "nombrePerfil"
            drpCargoResponsableImplantar.DataValueField = "idPerfil"

            drpCargoResponsableImplantar.DataBind()
            drpCargoResponsableImplantar.Visible = True
        Else
            drpCargoResponsableImplantar.Items.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Reads the stored "RI" row into the subject and opening-paragraph boxes and re-selects the
    ''' stored user. Only the user is restored; the profile list is rebound and shows its first
    ''' entry.
    ''' </summary>
    Private Sub CargarDatosMensajeRI()
        Dim DaoMensajeConfiguracion As audDaoEnvioCorreos = New audDaoEnvioCorreos
        Dim ds As Data.DataSet
        ds = DaoMensajeConfiguracion.ConsultardatosMensajeConfiguracion("RI", Request("idEmpresa"))
        txtAsuntoRI.Text = CStr(ds.Tables(0).Rows(0)("asunto"))
        txtMensajeParrafoInicialRI.Text = CStr(ds.Tables(0).Rows(0)("mensajeParrafoInicial"))

        ' A null stored user, or one no longer in the bound list, falls back to the first item
        ' rather than failing on SelectedValue.
        If IsDBNull(ds.Tables(0).Rows(0)("idUsuario")) = True Then
            drpusuarioResponsableImplantar.SelectedIndex = 0

        ElseIf drpusuarioResponsableImplantar.Items.FindByValue(ds.Tables(0).Rows(0)("idUsuario").ToString()) Is Nothing Then
            drpusuarioResponsableImplantar.SelectedIndex = 0
        Else
            drpusuarioResponsableImplantar.SelectedValue = ds.Tables(0).Rows(0)("idUsuario")
        End If

        ' The profile list is rebuilt for whichever user ended up selected, so the user and
        ' profile stay consistent.
        CargarCargosResponsablesImplantar(drpusuarioResponsableImplantar.SelectedValue)
    End Sub

    ''' <summary>
    ''' Rebinds the profiles whenever the user changes on a postback.
    ''' </summary>
    Protected Sub drpusuarioResponsableImplantar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpusuarioResponsableImplantar.SelectedIndexChanged
        CargarCargosResponsablesImplantar(drpusuarioResponsableImplantar.SelectedValue)
    End Sub
    ''' <summary>
    ''' Appends a fixed block to the central-paragraph box: a leading CRLF, then three "label:
    ''' placeholder" lines for audit, recommendation and commitment date, each ending in CRLF.
    ''' Starting from an empty box, the text begins with a blank line followed by those three lines.
    ''' </summary>
    Private Sub FormarMensajeRI()


        txtMensajeParrafoCentralRI.Text = (txtMensajeParrafoCentralRI.Text & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "lblAuditoria")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralAuditoria")) & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "lblRecomendacion")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralRecomendacion")) & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "FechaCompromiso")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralFechaCompromiso")) & vbCr & vbLf)


    End Sub
    ''' <summary>
    ''' Persists the "RI" configuration, then reloads it so the page shows what was stored.
    ''' </summary>
    Protected Sub btnMSGEnviaAlertaResponsableImplantar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMSGEnviaAlertaResponsableImplantar.Click
        'Inicializamos mensaje para guardar la Configuracion del mensaje
        Dim ObjGuardarMensaje As audDaoEnvioCorreos = New audDaoEnvioCorreos

        ' The central paragraph is not passed, so only the subject, opening paragraph, company,
        ' user and profile are saved.
        ObjGuardarMensaje.GuardarConfiguracionMensajes("RI", txtAsuntoRI.Text, txtMensajeParrafoInicialRI.Text, Request("idEmpresa"), drpusuarioResponsableImplantar.SelectedValue, drpCargoResponsableImplantar.SelectedValue)
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ' The reload also resets the user to the stored one and rebinds its profiles, which drops
        ' the profile chosen before saving.
        CargarDatosMensajeRI()
    End Sub
    ''' <summary>
    ''' Searches the "RI" user list by numeric code or by name text, using the radio list to pick
    ''' the mode.
    ''' </summary>
    Protected Sub btnBuscarUsuariosRI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarUsuariosRI.Click

        ' With no criterion chosen, only the prompt label is shown and the list is left as it was.
        If (rblCriterioUsuariosRI.SelectedValue = "descripcion" Or rblCriterioUsuariosRI.SelectedValue = "codigo") = False Then

            lblDebeSeleccionarCriterioUsuarioRI.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioUsuarioRI.Visible = True
        Else
            If rblCriterioUsuariosRI.SelectedValue = "codigo" Then
                ' A code must pass IsNumeric before it is sent as an id filter; otherwise an error
                ' is shown and the full list is reloaded.
                If IsNumeric(txtCriterioUsuariosRI.Text) = True Then
                    LlenarUsuariosporid(txtCriterioUsuariosRI.Text, drpusuarioResponsableImplantar, lblNoUsuarioRI, lblCodigoNoValidoUsuarioRI)
                    lblCodigoNoValidoUsuarioRI.Visible = False
                Else
                    lblCodigoNoValidoUsuarioRI.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoUsuarioRI.Visible = True
                    ' Reloading also rebinds the profiles for the first user.
                    CargarUsuariosResponsablesdeImplantar()
                End If
            ElseIf rblCriterioUsuariosRI.SelectedValue = "descripcion" Then
                ' A name search sends the text as the third filter; when nothing matches, the list
                ' keeps its previous items.
                LlenarUsuariosBuscadescripcion(txtCriterioUsuariosRI.Text, drpusuarioResponsableImplantar, lblNoUsuarioRI, lblCodigoNoValidoUsuarioRI)
            ElseIf rblCriterioUsuariosRI.SelectedValue = "descripcion" And txtCriterioUsuariosRI.Text = "" Then
                CargarUsuariosResponsablesdeImplantar()
            End If
            ' The profiles are refreshed only when the list has items, since an empty list has no
            ' value to convert to a user id.
            If drpusuarioResponsableImplantar.Items.Count > 0 Then
                CargarCargosResponsablesImplantar(drpusuarioResponsableImplantar.SelectedValue)
            End If
            lblDebeSeleccionarCriterioUsuarioRI.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Shared by all three tabs: each search handler passes its own dropdown and labels. On a match
    ''' the list is rebound and both labels are hidden; with no match the "not found" label is shown
    ''' and the dropdown is not changed.
    ''' </summary>
    Public Sub LlenarUsuariosBuscadescripcion(ByVal Criterio As String, ByVal drpUsuario As DropDownList, ByVal lblNoUsuarios As Label, ByVal lblCodigoNoValido As Label)
        'Metodo para obtener los usuarios Firma por Empresa
        Dim DaoSeguimiento As audDaoPlanSeguimiento = New audDaoPlanSeguimiento
        Dim usuarios As DataSet
        ' The criterion goes in the third argument, the name-text filter; the second, the id
        ' filter, stays empty.
        usuarios = DaoSeguimiento.ConsultarUsuariosFirmaporEmpresa(Request("idEmpresa"), "", Criterio)
        If usuarios.Tables(0).Rows.Count > 0 Then
            drpUsuario.DataSource = usuarios
            drpUsuario.DataTextField = "nombreCompletoUsuario"
            drpUsuario.DataValueField = "idUsuario"
            drpUsuario.DataBind()
            lblNoUsuarios.Visible = False
            lblCodigoNoValido.Visible = False

        Else
            ' The invalid-code label is hidden here because the criterion was accepted; only the
            ' result was empty.
            lblNoUsuarios.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoUsuarios.Visible = True
            lblCodigoNoValido.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of the name search, shared by all three tabs, with the same label handling and
    ''' the same rule that an empty result leaves the dropdown untouched.
    ''' </summary>
    Public Sub LlenarUsuariosporid(ByVal Criterio As String, ByVal drpUsuario As DropDownList, ByVal lblNoUsuarios As Label, ByVal lblCodigoNoValido As Label)

        Dim DaoSeguimiento As audDaoPlanSeguimiento = New audDaoPlanSeguimiento
        Dim usuarios As DataSet
        ' The criterion goes in the second argument, the id filter, and the caller has already
        ' checked that it is numeric.
        usuarios = DaoSeguimiento.ConsultarUsuariosFirmaporEmpresa(Request("idEmpresa"), Criterio, "")
        If usuarios.Tables(0).Rows.Count = 0 Then
            lblNoUsuarios.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoUsuarios.Visible = True
            lblCodigoNoValido.Visible = False
        Else
            drpUsuario.DataSource = usuarios
            drpUsuario.DataTextField = "nombreCompletoUsuario"
            drpUsuario.DataValueField = "idUsuario"
            drpUsuario.DataBind()
            lblNoUsuarios.Visible = False
            lblCodigoNoValido.Visible = False
        End If
    End Sub
#End Region
#Region "AA"
    ''' <summary>
    ''' Metodo para cargar los Responsable de Auditor Asignado por la Empresa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarUsuariosAA()
        'Metodo para obtener los usuarios Firma por Empresa
        Dim DaoSeguimiento As audDaoPlanSeguimiento = New audDaoPlanSeguimiento
        Dim usuarios As DataSet

        'Se llena el listado de responsables por Sitio
        usuarios = DaoSeguimiento.ConsultarUsuariosFirmaporEmpresa(Request("idEmpresa"), "", "")
        ' Same loading rule as the "RI" tab: all signing users, with the first one's profiles
        ' bound right after.
        If usuarios.Tables(0).Rows.Count > 0 Then
            drpusuarioAA.DataSource = usuarios
            drpusuarioAA.DataTextField = "nombreCompletoUsuario"
            drpusuarioAA.DataValueField = "idUsuario"
            drpusuarioAA.DataBind()
            drpusuarioAA.Visible = True

            ' The first item is selected after binding, so its profiles fill the "AA" profile
            ' list.
            CargarCargosAA(drpusuarioAA.SelectedValue)
        Else
            drpusuarioAA.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Metodo para cargar los puesto del usuario Auditor Asignado
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarCargosAA(ByVal idusuario As Integer)

        Dim da As DaoUsuario = New DaoUsuario
        Dim ds As Data.DataSet
        ' Binds the selected "AA" user's profiles in this company, or clears the list when there
        ' are none.
        ds = da.ConsultarUsuarios(idusuario, Request("idEmpresa"))

        If ds.Tables(0).Rows.Count > 0 Then
            drpCargoAA.DataSource = ds
            drpCargoAA.DataTextField = "nombrePerfil"
            drpCargoAA.DataValueField = "idPerfil"

            drpCargoAA.DataBind()
            drpCargoAA.Visible = True
        Else
            drpCargoAA.Items.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Loads the stored "AA" row into the text boxes and re-selects its user; row 0 must exist,
    ''' which the seeding in Page_Load relies on.
    ''' </summary>
    Private Sub CargarDatosMensajeAA()

        Dim DaoMensajeConfiguracion As audDaoEnvioCorreos = New audDaoEnvioCorreos
        Dim ds As Data.DataSet
        ds = DaoMensajeConfiguracion.ConsultardatosMensajeConfiguracion("AA", Request("idEmpresa"))
        txtAsuntoAA.Text = CStr(ds.Tables(0).Rows(0)("asunto"))
        txtMensajeParrafoInicialAA.Text = CStr(ds.Tables(0).Rows(0)("mensajeParrafoInicial"))

        ' A null or unknown stored user falls back to the first list item.
        If IsDBNull(ds.Tables(0).Rows(0)("idUsuario")) = True Then
            drpusuarioAA.SelectedIndex = 0

        ElseIf drpusuarioAA.Items.FindByValue(ds.Tables(0).Rows(0)("idUsuario").ToString()) Is Nothing Then
            drpusuarioAA.SelectedIndex = 0
        Else
            drpusuarioAA.SelectedValue = ds.Tables(0).Rows(0)("idUsuario")
        End If

        ' The profile list is rebuilt for the user finally selected; the stored profile itself is
        ' not re-selected.
        CargarCargosAA(drpusuarioAA.SelectedValue)
    End Sub
    ''' <summary>
    ''' Builds the same appended preview block as FormarMensajeRI, here in the "AA"
    ''' central-paragraph box.
    ''' </summary>
    Private Sub FormarMensajeAA()
        txtMensajeParrafoCentralAA.Text = (txtMensajeParrafoCentralAA.Text & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "lblAuditoria")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralAuditoria")) & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "lblRecomendacion")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralRecomendacion")) & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "FechaCompromiso")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralFechaCompromiso")) & vbCr & vbLf)
    End Sub
    Protected Sub btnMSGEnviaAlertaAuditorAsignado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMSGEnviaAlertaAuditorAsignado.Click
        'Inicializamos mensaje para guardar la Configuracion del mensaje
        Dim ObjGuardarMensaje As audDaoEnvioCorreos = New audDaoEnvioCorreos
        ' As for "RI", the central paragraph is not saved; the selected user and profile come from
        ' the "AA" dropdowns.
        ObjGuardarMensaje.GuardarConfiguracionMensajes("AA", txtAsuntoAA.Text, txtMensajeParrafoInicialAA.Text, Request("idEmpresa"), drpusuarioAA.SelectedValue, drpCargoAA.SelectedValue)
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ' The reload shows the stored values and re-selects the stored user.
        CargarDatosMensajeAA()
    End Sub
    ''' <summary>
    ''' Same search rules as the "RI" tab, applied to the "AA" controls.
    ''' </summary>
    Protected Sub btnBuscarUsuariosAA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarUsuariosAA.Click

        If (rblCriterioUsuariosAA.SelectedValue = "descripcion" Or rblCriterioUsuariosAA.SelectedValue = "codigo") = False Then

            lblDebeSeleccionarCriterioUsuarioAA.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioUsuarioAA.Visible = True
        Else
            If rblCriterioUsuariosAA.SelectedValue = "codigo" Then
                If IsNumeric(txtCriterioUsuariosAA.Text) = True Then
                    LlenarUsuariosporid(txtCriterioUsuariosAA.Text, drpusuarioAA, lblNoUsuarioAA, lblCodigoNoValidoUsuarioAA)
                    lblCodigoNoValidoUsuarioAA.Visible = False
                Else
                    lblCodigoNoValidoUsuarioAA.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoUsuarioAA.Visible = True
                    ' A non-numeric code shows the error and restores the full "AA" list.
                    CargarUsuariosAA()
                End If
            ElseIf rblCriterioUsuariosAA.SelectedValue = "descripcion" Then
                LlenarUsuariosBuscadescripcion(txtCriterioUsuariosAA.Text, drpusuarioAA, lblNoUsuarioAA, lblCodigoNoValidoUsuarioAA)
            ElseIf rblCriterioUsuariosAA.SelectedValue = "descripcion" And txtCriterioUsuariosAA.Text = "" Then
                CargarUsuariosAA()
            End If
            ' Profiles are refreshed only when the list is not empty.
            If drpusuarioAA.Items.Count > 0 Then
                CargarCargosAA(drpusuarioAA.SelectedValue)
            End If
            lblDebeSeleccionarCriterioUsuarioAA.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Rebinds the "AA" profiles after the user changes.
    ''' </summary>
    Protected Sub drpusuarioAA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpusuarioAA.SelectedIndexChanged
        CargarCargosAA(drpusuarioAA.SelectedValue)
    End Sub
#End Region
#Region "RS"
    ''' <summary>
    ''' Metodo para cargar los Responsable de Supervisar Seguimientos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarUsuariosRS()
        'Metodo para obtener los usuarios Firma por Empresa
        Dim DaoSeguimiento As audDaoPlanSeguimiento = New audDaoPlanSeguimiento
        Dim usuarios As DataSet

        'Se llena el listado de responsables por Sitio
        usuarios = DaoSeguimiento.ConsultarUsuariosFirmaporEmpresa(Request("idEmpresa"), "", "")
        ' Same loading rule again for "RS": an empty result clears the list, otherwise the first
        ' user's profiles are bound.
        If usuarios.Tables(0).Rows.Count > 0 Then
            drpusuarioRS.DataSource = usuarios
            drpusuarioRS.DataTextField = "nombreCompletoUsuario"
            drpusuarioRS.DataValueField = "idUsuario"
            drpusuarioRS.DataBind()
            drpusuarioRS.Visible = True

            CargarCargosRS(drpusuarioRS.SelectedValue)
        Else
            drpusuarioRS.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Metodo para cargar los puesto del usuario Responsable de Supervisar Seguimientos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarCargosRS(ByVal idusuario As Integer)

        Dim da As DaoUsuario = New DaoUsuario
        Dim ds As Data.DataSet
        ' Binds the selected "RS" user's profiles in this company, or clears the list when there
        ' are none.
        ds = da.ConsultarUsuarios(idusuario, Request("idEmpresa"))

        If ds.Tables(0).Rows.Count > 0 Then
            drpCargoRS.DataSource = ds
            drpCargoRS.DataTextField = "nombrePerfil"
            drpCargoRS.DataValueField = "idPerfil"

            drpCargoRS.DataBind()
            drpCargoRS.Visible = True
        Else
            drpCargoRS.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Loads the stored "RS" row; row 0 must exist, and the user list must already be bound for the
    ''' lookup to match.
    ''' </summary>
    Private Sub CargarDatosMensajeRS()
        Dim DaoMensajeConfiguracion As audDaoEnvioCorreos = New audDaoEnvioCorreos
        Dim ds As Data.DataSet
        ds = DaoMensajeConfiguracion.ConsultardatosMensajeConfiguracion("RS", Request("idEmpresa"))
        txtAsuntoRS.Text = CStr(ds.Tables(0).Rows(0)("asunto"))
        txtMensajeParrafoInicialRS.Text = CStr(ds.Tables(0).Rows(0)("mensajeParrafoInicial"))

        ' A null or missing stored user falls back to the first list item.
        If IsDBNull(ds.Tables(0).Rows(0)("idUsuario")) = True Then
            drpusuarioRS.SelectedIndex = 0

        ElseIf drpusuarioRS.Items.FindByValue(ds.Tables(0).Rows(0)("idUsuario").ToString()) Is Nothing Then
            drpusuarioRS.SelectedIndex = 0
        Else
            drpusuarioRS.SelectedValue = ds.Tables(0).Rows(0)("idUsuario")
        End If

        CargarCargosRS(drpusuarioRS.SelectedValue)
    End Sub
    ''' <summary>
    ''' Builds the same appended preview block in the "RS" central-paragraph box.
    ''' </summary>
    Private Sub FormarMensajeRS()
        txtMensajeParrafoCentralRS.Text = (txtMensajeParrafoCentralRS.Text & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "lblAuditoria")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralAuditoria")) & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "lblRecomendacion")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralRecomendacion")) & vbCr & vbLf & String.Format(GetGlobalResourceObject("idioma", "FechaCompromiso")) & ": " & String.Format(GetGlobalResourceObject("idioma", "ParrafoCentralFechaCompromiso")) & vbCr & vbLf)
    End Sub
    ''' <summary>
    ''' Persists the "RS" configuration and reloads it, with the same fields as the other two save
    ''' handlers.
    ''' </summary>
    Protected Sub btnMSGEnviaAlertaResponsableSupervisar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMSGEnviaAlertaResponsableSupervisar.Click
        'Inicializamos mensaje para guardar la Configuracion del mensaje
        Dim ObjGuardarMensaje As audDaoEnvioCorreos = New audDaoEnvioCorreos
        ' The profile saved is whatever the "RS" profile list currently selects, which is the
        ' first entry unless the user changed it.
        ObjGuardarMensaje.GuardarConfiguracionMensajes("RS", txtAsuntoRS.Text, txtMensajeParrafoInicialRS.Text, Request("idEmpresa"), drpusuarioRS.SelectedValue, drpCargoRS.SelectedValue)
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        CargarDatosMensajeRS()
    End Sub
    ''' <summary>
    ''' Rebinds the "RS" profiles after the user changes.
    ''' </summary>
    Protected Sub drpusuarioRS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpusuarioRS.SelectedIndexChanged
        CargarCargosRS(drpusuarioRS.SelectedValue)
    End Sub
    ''' <summary>
    ''' Same search rules as the other tabs, applied to the "RS" controls.
    ''' </summary>
    Protected Sub btnBuscarUsuariosRS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarUsuariosRS.Click

        If (rblCriterioUsuariosRS.SelectedValue = "descripcion" Or rblCriterioUsuariosRS.SelectedValue = "codigo") = False Then

            lblDebeSeleccionarCriterioUsuarioRS.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionCriterio"))
            lblDebeSeleccionarCriterioUsuarioRS.Visible = True
        Else
            If rblCriterioUsuariosRS.SelectedValue = "codigo" Then
                If IsNumeric(txtCriterioUsuariosRS.Text) = True Then
                    LlenarUsuariosporid(txtCriterioUsuariosRS.Text, drpusuarioRS, lblNoUsuarioRS, lblCodigoNoValidoUsuarioRS)
                    lblCodigoNoValidoUsuarioRS.Visible = False
                Else
                    lblCodigoNoValidoUsuarioRS.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValidoUsuarioRS.Visible = True
                    ' A non-numeric code shows the error and restores the full "RS" list.
                    CargarUsuariosRS()
                End If
            ElseIf rblCriterioUsuariosRS.SelectedValue = "descripcion" Then
                LlenarUsuariosBuscadescripcion(txtCriterioUsuariosRS.Text, drpusuarioRS, lblNoUsuarioRS, lblCodigoNoValidoUsuarioRS)
            ElseIf rblCriterioUsuariosRS.SelectedValue = "descripcion" And txtCriterioUsuariosRS.Text = "" Then
                CargarUsuariosRS()
            End If
            ' Profiles are refreshed only when the list has items.
            If drpusuarioRS.Items.Count > 0 Then
                CargarCargosRS(drpusuarioRS.SelectedValue)
            End If
            lblDebeSeleccionarCriterioUsuarioRS.Visible = False
        End If
    End Sub

#End Region
End Class
