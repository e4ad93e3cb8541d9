Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI.WebControls


Partial Public Class ListarUsuarios
    Inherits BasePage

    ''' <summary>
    ''' LlenarDatosUsuarios must run before Permisos, because Permisos hides a link inside each grid
    ''' row and that only affects rows that are already bound.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
                Me.CargarNombreEmpresa(IdEmpresa:=CType(Me.lblIdEmpresa.Text, Integer))

            End If
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)

            ' For example, company 5 and user 3 give "?idEmpresa=5&idUsuario=3", which is shared
            ' by the menu and the breadcrumb.
            Dim parametros As String = "?idEmpresa=" + Me.lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0401", 0, parametros, 0, CInt(Me.lblIdEmpresa.Text))


            encabezado.RutaPagina("040101", parametros)

            Me.LlenarDatosUsuarios()

            Permisos()
        End If
    End Sub

    ''' <summary>
    ''' Reads the session user's profile for this company from the first result row. The listed
    ''' profiles lose the add button and the per-row "lnkPerfil" link.
    ''' </summary>
    Private Sub Permisos()

        Dim objSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)


        Dim dUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = dUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(Me.lblIdEmpresa.Text, Integer), 0)
        Dim perfil = ds.Tables(0).Rows(0)("idPerfil")
        If perfil = 13 Then
        ElseIf perfil = Sesion.perfilEnum.Consultor OrElse _
               perfil = Sesion.perfilEnum.Lider_del_equipo OrElse _
               perfil = 6 OrElse _
               perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse _
               perfil = 17 Then
            'Ocultar el boton de Agregar Usuario
            btnAgregarUsuario.Visible = False
            ' Only rows bound at this moment are affected. FindControl returns the link created
            ' from the row template.
            For Each fila As GridViewRow In gvListaUsuario.Rows
                CType(fila.FindControl("lnkPerfil"), LinkButton).Visible = False
            Next

        ElseIf perfil = 16 Then

        End If

    End Sub

    ''' <summary>
    ''' Carga el nombre de la empresa
    ''' </summary>
    ''' <param name="IdEmpresa">int identificador de la empresa</param>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim objDaoEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim objEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = objDaoEmpresa.CargarEmpresa(IdEmpresa)


        Me.lblNombreEmpresa.Text = objEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub
    ''' <summary>
    ''' Llena la tabla principal con los datos de los usuarios
    ''' </summary>
    Private Sub LlenarDatosUsuarios()

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim usuarios As Data.DataSet
        Dim strIdUsuario As String
        Dim strIdEmpresa As String

        Dim dUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = dUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(Me.lblIdEmpresa.Text, Integer), 0)

        ' A user with no profile for this company is sent to SinPermisos. Redirect ends the
        ' response by default, so the Rows(0) reads below are not reached in that case.
        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        strIdUsuario = ""
        strIdEmpresa = ""

        ' Profiles 13 and 16 keep both strings empty and keep the add button. Any other profile
        ' passes its own session id and hides the add button. For example, session user 42 with
        ' profile 2 results in ConsultarUsuarioPorId("42").
        If Not (ds.Tables(0).Rows(0)("idPerfil") = 13 Or _
                ds.Tables(0).Rows(0)("idPerfil") = 16) Then
            strIdUsuario = CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
            strIdEmpresa = Me.lblIdEmpresa.Text
            Me.btnAgregarUsuario.Visible = False
        End If

        usuarios = dUsuario.ConsultarUsuarioPorId(strIdUsuario)

        ' With no rows, the grid is hidden and the localized "lblNoExiste" text is shown in
        ' lblNoUsuario.
        If usuarios.Tables(0).Rows.Count <= 0 Then
            Me.gvListaUsuario.Visible = False
            Me.lblNoUsuario.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
            Me.lblNoUsuario.Visible = True
        Else
            Me.gvListaUsuario.DataSource = usuarios
            Me.gvListaUsuario.DataBind()
            Me.gvListaUsuario.Visible = True
            Me.lblNoUsuario.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Here CommandArgument is a row index into DataKeys. Values(0) is sent on as IdPersona and
    ''' Values(1) as idPerfil.
    ''' </summary>
    Protected Sub gvListaUsuario_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaUsuario.RowCommand
        Try

            Select Case e.CommandName
                Case "EDITAR"
                    Response.Redirect("EditarUsuario.aspx?IdPersona=" & gvListaUsuario.DataKeys(CInt(e.CommandArgument)).Values(0) & "&idPerfil=" & gvListaUsuario.DataKeys(CInt(e.CommandArgument)).Values(1) & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                Case "ELIMINAR"
                    Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
                    servicio.EliminarUsuario(CInt(gvListaUsuario.DataKeys(CType(e.CommandArgument, Integer)).Values(0)))
                    ' After a delete, the grid is rebound in place rather than through a redirect.
                    Me.LlenarDatosUsuarios()
                Case "PERFIL"
                    Response.Redirect("UsuarioEmpresa.aspx?IdPersona=" & gvListaUsuario.DataKeys(CInt(e.CommandArgument)).Values(0) & "&idPerfil=" & gvListaUsuario.DataKeys(CInt(e.CommandArgument)).Values(1) & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

            End Select
        Catch ex As ExceptionLogicaNegocio
            ' Business-rule errors reuse the empty-list label.
            Me.lblNoUsuario.Text = ex.Message
            Me.lblNoUsuario.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Profile lookup is repeated here. With no profile row the user goes to SinPermisos; otherwise
    ''' to EditarUsuario with only the company and user ids, and no IdPersona.
    ''' </summary>
    Protected Sub btnAgregarUsuario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarUsuario.Click
        Dim dUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = dUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(Me.lblIdEmpresa.Text, Integer), 0)

        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        Dim idPerfil = ds.Tables(0).Rows(0)("idPerfil")
        If idPerfil = 13 Then
            Response.Redirect("EditarUsuario.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
        Else
            Response.Redirect("EditarUsuario.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
        End If


    End Sub
End Class
