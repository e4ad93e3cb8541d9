Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI

Public Class TiempoAsignadoAuditores
    Inherits BasePage

    ''' <summary>
    ''' Filled only on the first request, and only when the request carries IdEmpresa. A new page
    ''' instance serves each request, so on postbacks this stays 0.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer

    ''' <summary>
    ''' Item values are used both as the view index and as loop positions, so each tab's Value must
    ''' equal its position in the menu. For example, clicking the tab with value "1" shows view 1
    ''' and makes tab 1 unselectable. Tabs 0 and 2 become selectable again and lblExito is hidden.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
    '   Muestra la vista del menú pestañas seleccionado
        mvEnvioAlertas.ActiveViewIndex = Int32.Parse(e.Item.Value)
        For indice As Integer = 0 To MenuPestanas.Items.Count - 1
            If indice = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(indice).Selectable = False
                End If
                If e.Item.Value = 1 Then
                    MenuPestanas.Items(indice).Selectable = False
                End If
                If e.Item.Value = 2 Then
                    MenuPestanas.Items(indice).Selectable = False
                End If
            Else
                MenuPestanas.Items(indice).Selectable = True
                lblExito.Visible = False
            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' Runs only on the first request. The first tab starts selected, and the black solid
            ' border marks the selected tab.
            MenuPestanas.Items(0).Selected = True

            MenuPestanas.StaticSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If

        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same company and user parameters are forwarded to the master page, so its menu
            ' and breadcrumb links keep them.
            Dim QueryString As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            encabezado.CargarMenu("00", 0, QueryString, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina("0404", QueryString)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
            End If

        End If
        ' Runs on every request, including postbacks, so the user's profile is checked again each
        ' time.
        validarPermisos()
    End Sub
    Sub validarPermisos()
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim DsPerfil As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' With no profile row for this user and company, the user is sent to the no-permission
        ' page. Redirect ends the response, so the row read below is not reached.
        If DsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        Dim perfil As Object = DsPerfil.Tables(0).Rows(0)("idPerfil")
        Dim permiso As Object = perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresaConsulta As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim valida As Integer

        ' Only the first company row is used for the label.
        Dim listaEmpresas As DsEmpresa = servicio.CargarEmpresa(IdEmpresaConsulta)

        valida = daoEmpresa.EmpresaEjemplo(IdEmpresaConsulta)

        ' A positive result from EmpresaEjemplo adds a dash and the localized lblEjemplo text
        ' after the company name.
        If valida > 0 Then
            lblNombreEmpresa.Text = listaEmpresas.TblEmpresa(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = listaEmpresas.TblEmpresa(0).nombreEmpresa
        End If

    End Sub
End Class
