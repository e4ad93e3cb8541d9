Imports System.Data
Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


Partial Class ListarEmpresas
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The idUsuario request value only decides which branch runs. The id shown comes from
            ' the session, and is "0" when the parameter is absent.
            If IsNothing(Request("idUsuario")) = False Then
                lblIdUsuario.Text = CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario.ToString()
            Else
                lblIdUsuario.Text = "0"
            End If

            EstablecerTipoEmpresa()
            ' LlenarDatosEmpresas must run before Permisos and the menu query, because it sets
            ' lblIdEmpresa, which both of them read.
            LlenarDatosEmpresas()
            Permisos()

            Dim encabezado As EncabezadoAudap = Me.Master
            ' For example, company 5 and user 7 give "?idEmpresa=5&idUsuario=7".
            Dim query As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + lblIdUsuario.Text
            encabezado.CargarMenu("04", 0, query, 0, lblIdEmpresa.Text)
            encabezado.RutaPagina("04", query)
        End If
    End Sub

    Private Sub EstablecerTipoEmpresa()
    End Sub

    Private Sub Permisos()
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim daoUsuario As New DaoUsuario
        Dim ds As DataSet

        ' Gets the session user's profile for the selected company. CInt fails if the label is not
        ' numeric.
        ds = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)


        If ds.Tables(0).Rows.Count > 0 Then
            ' Column 3 is shown only when the first profile row has idPerfil 13. With no rows, the
            ' column keeps its visibility from the markup.
            gvEmpresa.Columns(3).Visible = (ds.Tables(0).Rows(0).Item("idPerfil") = 13)
        End If
    End Sub

    Private Sub LlenarDatosEmpresas()

        Dim daoEmpresa As New DaoEmpresa
        Dim ds As DataSet = daoEmpresa.EmpresaRelacionada(lblIdUsuario.Text)

        gvEmpresa.DataSource = ds
        gvEmpresa.DataBind()

        'SELECCIONAR
        If gvEmpresa.Rows.Count > 0 Then
            ' The first row is preselected, and its data key becomes the current company. An empty
            ' grid sets the company to 0.
            gvEmpresa.SelectedIndex = 0
            lblIdEmpresa.Text = gvEmpresa.DataKeys(0).Value
        Else
            lblIdEmpresa.Text = 0
        End If

        'RESALTAR COLOR 
        For Each row As GridViewRow In gvEmpresa.Rows
            ' Highlights a row on mouse hover in the browser by swapping its CSS class.
            row.Attributes.Add("onmouseover", "javascript: this.className = 'rowStyle'")
            row.Attributes.Add("onmouseout", "javascript: this.className = ''")
        Next
    End Sub

    Protected Sub activarEnlaces()

        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)

        If lblIdEmpresa.Text <> "-1" Then

            If sesion.IdPerfil = 1 Then


            End If

            If sesion.IdPerfil = 2 Or sesion.IdPerfil = 6 Or sesion.IdPerfil = 12 Or sesion.IdPerfil = 11 Then

            ElseIf sesion.IdPerfil = 1 Then

            End If

            If sesion.IdPerfil = 12 Or sesion.IdPerfil = 11 Then

            End If

            If sesion.IdPerfil = 6 Then

            End If

        ElseIf CInt(lblIdEmpresa.Text) <= -1 Then

            If sesion.IdPerfil = 12 Or sesion.IdPerfil = 11 Then
                Exit Sub
            End If

            If sesion.IdPerfil = 6 Then

            End If

        End If

    End Sub

    Private Sub gvEmpresa_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvEmpresa.RowCommand
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    ' The row's CommandArgument becomes idEmpresa. The original idUsuario request
                    ' value is passed on, not the session id.
                    Response.Redirect("EditarEmpresa.aspx?idEmpresa=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario"))
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gvEmpresa_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvEmpresa.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Relacion codes P, S and E set the row colour and put localized text in cell 3. Any
            ' other code keeps the default colour and cell text.
            Dim estado As Object = e.Row.DataItem("Relacion")
            If estado = "P" Then
                e.Row.ForeColor = Color.Red
                e.Row.Cells(3).Text = GetLocalResourceObject("Principal")
            ElseIf estado = "S" Then
                e.Row.ForeColor = Color.DarkGreen
                e.Row.Cells(3).Text = GetLocalResourceObject("Subordinada")
            ElseIf estado = "E" Then
                e.Row.ForeColor = Color.Gray
                e.Row.Cells(3).Text = GetLocalResourceObject("Ejemplo")
            End If
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndexChanging has already put the new company id in lblIdEmpresa, so the menu is
    ''' rebuilt for that company.
    ''' </summary>
    Private Sub gvEmpresa_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvEmpresa.SelectedIndexChanged
        Dim encabezado As EncabezadoAudap = Me.Master
        Dim query As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + lblIdUsuario.Text
        encabezado.CargarMenu("04", 0, query, 0, lblIdEmpresa.Text)
    End Sub

    Private Sub gvEmpresa_SelectedIndexChanging(ByVal sender As Object, ByVal e As GridViewSelectEventArgs) Handles gvEmpresa.SelectedIndexChanging
        ' Reads the id from the text of cell 1 of the newly selected row, not from DataKeys as
        ' LlenarDatosEmpresas does. Cell 1 must therefore display the company id.
        lblIdEmpresa.Text = gvEmpresa.Rows(e.NewSelectedIndex).Cells(1).Text
    End Sub

End Class
