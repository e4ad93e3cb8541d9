Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI.WebControls

Partial Class audListarEmpresasAuditadas
    Inherits BasePage

    ''' <summary>
    ''' Page field, so it starts at zero on every request; Page_Load sets it again from
    ''' lblIdEmpresa, whose text is what carries the company id across postbacks.
    ''' </summary>
    Private idEmpresa As Integer

    Private opcion As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on every request so errors shown by a failed delete don't linger; the RowCommand
        ' handler turns it back on only when a business exception is caught.
        ucErroresLN.Visible = False

        ' Menu and grid are set up only on the first GET that carries IdEmpresa; a first request
        ' without it leaves the label empty and the grid unbound.
        If (Not IsPostBack) AndAlso (Not IsNothing(Request("IdEmpresa"))) Then

            Dim PaginaMaster As EncabezadoAudap = Master

            idEmpresa = CInt(Request("IdEmpresa"))
            lblIdEmpresa.Text = idEmpresa
            ' With IdEmpresa=7 and idUsuario=3 this gives "?idEmpresa=7&idUsuario=3", which the
            ' master page appends to its menu links.
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            PaginaMaster.CargarMenu("04", 0, parametros, Request("idEstudio"), Request("IdEmpresa"))
            ' The menu is built first so its links carry the parameters, then disabled so it is
            ' shown but can't be clicked from this page.
            CType(Master.FindControl("mnMenu"), Menu).Enabled = False


            Dim servicio As IConfiguracionEmpresa = _
         LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
            Dim ds As DsEmpresa = servicio.ConsultarEmpresaE1()

            LlenarDatos()
            'cargar listado de empresas auditadas
        End If

        ' On postbacks the label is the only source of the id; if it is empty, idEmpresa stays 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

    End Sub

    Private Sub LlenarDatos()

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.ConsultarEmpresaE1()
        ' An empty first table hides the grid rather than binding and showing an empty grid.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaEmpresas.Visible = False
            Exit Sub
        End If
        gvListaEmpresas.DataSource = ds
        gvListaEmpresas.DataBind()
        gvListaEmpresas.Visible = True

    End Sub

    Protected Sub gvListaEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaEmpresas.PageIndexChanging

        ' The data source isn't kept between postbacks, so the list is fetched again and the new
        ' page index is set before DataBind so the right page renders.
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.ConsultarEmpresaE1()
        gvListaEmpresas.PageIndex = e.NewPageIndex
        gvListaEmpresas.DataSource = ds
        gvListaEmpresas.DataBind()

    End Sub

    Protected Sub gvListaEmpresas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEmpresas.RowCommand

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim idEmpresaFila As Integer
        idEmpresaFila = Request("IdEmpresa")


        Try
            ' CommandArgument holds the row's company id; the exception handler below catches only
            ' ExceptionLogicaNegocio, so other errors, such as a non-numeric argument, propagate.
            If e.CommandName = "Abrir" Then
                'Verificacion de empresas asociadas a la auditoria
                idEmpresaFila = CInt(e.CommandArgument)
                'Redireccionar a Auditoria
                Response.Redirect("..\audEjecutarAuditoria\ListarAuditoriasE1.aspx?IdEmpresa=" & idEmpresaFila & "&idUsuario=" & Request("idUsuario"))
            ElseIf e.CommandName = "EDITAR" Then
                idEmpresaFila = CInt(e.CommandArgument)
                Response.Redirect("..\configuracion\EditarEmpresa.aspx?IdEmpresa=" & idEmpresaFila & "&idUsuario=" & Request("idUsuario"))
            ElseIf e.CommandName = "ELIMINAR" Then
                idEmpresaFila = CInt(e.CommandArgument)
                servicio.EliminarEmpresa(idEmpresaFila)
                ' Reloading the page as a fresh GET makes Page_Load rebind the grid from the
                ' service, now without the deleted company.
                Response.Redirect("audListarEmpresasAuditadas.aspx?IdEmpresa=" & idEmpresaFila & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try


    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' Navigates back without passing IdEmpresa or idUsuario in the query string.
        Response.Redirect("..\audEjecutarAuditoria\MenuPrincipal2.aspx")
    End Sub

End Class
