Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Web.UI.HtmlControls
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl
Imports Com.Alvozo.Core
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class ListarZonas
    Inherits BasePage

    ''' <summary>
    ''' Lists a company's geographic zones in a paged grid and sends the user on to edit, add or
    ''' delete them. On the first request the company id from the query string is kept in
    ''' lblIdEmpresa, which later handlers read to reload zones and build redirect URLs. Zones are
    ''' bound before Permisos runs, because Permisos hides the delete link only on rows that already
    ''' exist and may disable the add button, depending on the user's profile in that company. Page
    ''' changes rebind and apply Permisos again, while edits, additions and deletions leave through
    ''' redirects that carry the company and user ids.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                LlenarDatosZonas(lblIdEmpresa.Text)
                CargarNombreEmpresa(lblIdEmpresa.Text)
            End If

            Permisos()

            Dim encabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' The menu and the breadcrumb get the same query string, so their links keep the
            ' company and user.
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            encabezado.CargarMenu("0403", 8, parametros, Request("idEstudio"), lblIdEmpresa.Text)
            encabezado.RutaPagina("0403020104", parametros)
        End If
    End Sub

    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim permisos As DataSet
        Dim lista As GridViewRow
        Dim lista2 As GridViewRow

        ' The profile is looked up for the session user in the current company, and only the first
        ' row's idPerfil decides what is shown.
        permisos = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Select Case permisos.Tables(0).Rows(0).Item("idPerfil")
            ' These profiles lose both adding and deleting, while Consultor below only loses the
            ' delete link; any other profile keeps both.
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17
                btnAgregarZona.Enabled = False
                ' Only rows bound at this moment are changed, so this step must run after every
                ' DataBind.
                For Each lista In gvListaZona.Rows
                    CType(lista.FindControl("lnkEliminar"), LinkButton).Visible = False
                Next lista
            Case Sesion.perfilEnum.Consultor
                For Each lista2 In gvListaZona.Rows
                    CType(lista2.FindControl("lnkEliminar"), LinkButton).Visible = False
                Next lista2
        End Select

    End Sub

    Private Sub LlenarDatosZonas(ByVal idEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa
        Dim ds As DsZonaGeografica

        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        ds = configuracionEmpresa.ConsultarZonas(idEmpresa)
        ' With no zones, the grid is hidden and a localized not-found message takes its place.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaZona.Visible = False
            lblZona.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblZona.Visible = True
        Else
            gvListaZona.DataSource = ds
            gvListaZona.DataBind()
            gvListaZona.Visible = True
            lblZona.Visible = False
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa
        Dim dsEmpresa As DsEmpresa

        configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        dsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        ' The name is read from the first company row only.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub gvListaZonas_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaZona.RowCommand
        Dim IdZona As Integer
        Dim configuracion As IConfiguracionEmpresa
        Try
            If (e.CommandName = "EDITAR") Then
                ' The command argument holds the clicked row's zone id, converted implicitly to
                ' Integer.
                IdZona = e.CommandArgument
                Response.Redirect("EditarZona.aspx?IdZona=" & IdZona & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            ElseIf (e.CommandName = "ELIMINAR") Then
                IdZona = e.CommandArgument
                configuracion = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
                configuracion.EliminarZonaGeografica(IdZona)
                ' Redirecting back reloads the page from scratch, so the list is queried again
                ' without the deleted zone and permissions are applied to the new binding.
                Response.Redirect("ListarZonas.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub gvListaZona_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaZona.PageIndexChanging
        Dim configuracionEmpresa As IConfiguracionEmpresa
        Dim ds As DsZonaGeografica

        ' The grid keeps no data between requests, so the zones are queried again before the page
        ' changes.
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ds = configuracionEmpresa.ConsultarZonas(lblIdEmpresa.Text)

        gvListaZona.PageIndex = e.NewPageIndex
        gvListaZona.DataSource = ds
        gvListaZona.DataBind()
        ' Rebinding creates new rows whose delete links are visible again, so the permission rules
        ' must be applied once more.
        Permisos()
    End Sub

    Protected Sub btnAgregarZona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarZona.Click
        Response.Redirect("EditarZona.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
