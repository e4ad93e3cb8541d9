Imports System
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.UI


''' <summary>
''' Lists every impact type in a grid for the company given by the idEmpresa query value, ticks the
''' ones that company already has selected, and saves the ticked set back. The first load binds the
''' full list, shows the company name, ticks the selected rows and disables saving for some user
''' profiles. Searching and paging rebind the grid and then tick the rows again, because a fresh
''' bind leaves every checkbox clear. Saving walks the grid rows, stores each one as selected or
''' not, and ticks again from the stored data. The company id lives in the lblIdEmpresa label, so it
''' survives postbacks for every handler.
''' </summary>
Public Class SeleccionarTipoImpacto
    Inherits BasePage


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Later handlers read the company id from this label, not the query string; CInt on it
            ' fails if idEmpresa was missing or not numeric.
            lblIdEmpresa.Text = Request.Item("idEmpresa")
            Dim master = DirectCast(Me.Master, EncabezadoAudap)
            Dim Url As String

            Url = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
            master.CargarMenu("0403", 8, Url, 0, lblIdEmpresa.Text)

            master.RutaPagina("0403020211", Url)

            ' The grid must be bound before ImpactoSeleccionado runs, because that method reads
            ' the grid's rows to find which checkboxes to tick.
            LlenarDatosImpactos()
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            ImpactoSeleccionado()
            Permisos()
        End If

    End Sub

    Private Sub Permisos()
        Dim objDao As New DaoUsuario
        Dim ds As DataSet

        ds = objDao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        ' Only the first profile row is read; an empty result throws here.
        Dim perfil = ds.Tables(0).Rows(0)("idPerfil")

        If perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then

            ' A matching profile only loses the save button; search, paging and navigation still
            ' work.
            btnGuarda.Enabled = False

        End If

    End Sub


    Private Sub ImpactoSeleccionado()
        Dim objDao = New DaoTipoImpacto
        Dim ds = objDao.TipoImpactoEnRangoPerdida(CInt(lblIdEmpresa.Text))

        ' Each grid row's second cell holds the impact id, and it is compared with each stored
        ' idTipoImpacto. For example, cell text "3" matches a stored id of 3. Boxes are only ever
        ' ticked, never cleared, so this relies on a fresh bind that starts them clear.
        For Each fila As GridViewRow In gvListaImpactos.Rows
            For Each fila1 As DataRow In ds.Tables(0).Rows
                If (fila.Cells(1).Text = fila1.Item("idTipoImpacto")) Then
                    CType(fila.FindControl("ckImpacto"), CheckBox).Checked = True
                    Exit For
                End If
            Next
        Next
    End Sub


    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        ' Instancia objeto que resuelve l llamado a la capa de LogicaNegocio
        Dim objSrvConfiguracionEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa =
    Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        ' Variable que recibe el Dataset al consultar la tabla
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        ' Se consulta la tabla y se llena el dataset
        dsEmpresa = objSrvConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the first company row; an empty table throws.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa

    End Sub

    Private Sub LlenarDatosImpactos()
        Dim objDao = New DaoTipoImpacto
        Dim ds As DataSet
        'Consulta los Impactos Requeridos
        ds = objDao.ListarTipoImpacto()
        ' With no rows, the grid is hidden and the localized "does not exist" message is shown
        ' instead.
        If (ds.Tables(0).Rows.Count <= 0) Then
            gvListaImpactos.Visible = False
            lblNoImpacto.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoImpacto.Visible = True
        Else
            gvListaImpactos.DataSource = ds
            gvListaImpactos.DataBind()
            gvListaImpactos.Visible = True
            lblNoImpacto.Visible = False

        End If
    End Sub
    Protected Sub gvListaImpactos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaImpactos.RowCommand

        Dim IdEmpresa As Integer = Request("IdEmpresa")
        If e.CommandName = "CONFIGURAR" Then
            ' CommandArgument carries the impact type id to the loss-range page, along with the
            ' company and user ids.
            Response.Redirect("ListarRangosPerdida.aspx?idTipoImpacto=" & e.CommandArgument & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub
    Protected Sub gvListaImpactos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaImpactos.PageIndexChanging
        'Consulta los Impactos Requeridos
        Dim ds As DataSet
        Dim objDao As New DaoTipoImpacto
        ds = objDao.ListarTipoImpacto()
        ' The new index is set before any rebind, so the bind shows the requested page.
        gvListaImpactos.PageIndex = e.NewPageIndex
        ' When both a search text and a search mode are set, the search is rerun so the new page
        ' applies to the filtered rows. btnBuscar_Click ticks the rows itself.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaImpactos.DataSource = ds
            gvListaImpactos.DataBind()
            ImpactoSeleccionado()
        End If
        'resetea permisos 
        Permisos()
    End Sub
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim dsImp As DataSet
        Dim objImp As New DaoTipoImpacto
        Dim valor As Integer

        Select Case rblCriterio.SelectedValue

            Case "codigo"
                ' A code search needs integer text. Otherwise the invalid-code message appears and
                ' the grid keeps what it last showed.
                If Integer.TryParse(txtCriterio.Text, valor) Then
                    valor = CInt(txtCriterio.Text)
                    dsImp = objImp.ConsultarTipoImpactoPorId(valor)

                    If (dsImp.Tables(0).Rows.Count <= 0) Then
                        gvListaImpactos.Visible = False
                        lblNoImpacto.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                        lblNoImpacto.Visible = True
                    Else
                        gvListaImpactos.DataSource = dsImp
                        gvListaImpactos.DataBind()
                        gvListaImpactos.Visible = True
                        lblNoImpacto.Visible = False
                        lblCodigoNoValido.Visible = False
                    End If

                Else
                    lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                    lblCodigoNoValido.Visible = True
                    gvListaImpactos.Visible = True
                End If


            Case "descripcion"
                ' The description search passes the raw text through as typed.
                dsImp = objImp.ConsultarTipoImpactoPorNombre(txtCriterio.Text)

                If (dsImp.Tables(0).Rows.Count <= 0) Then
                    gvListaImpactos.Visible = False
                    lblCodigoNoValido.Visible = False
                    lblNoImpacto.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoImpacto.Visible = True
                Else
                    gvListaImpactos.DataSource = dsImp
                    gvListaImpactos.DataBind()
                    gvListaImpactos.Visible = True
                    lblNoImpacto.Visible = False
                    lblCodigoNoValido.Visible = False
                End If


        End Select

        ' This runs whichever branch was taken, even when no mode was chosen and the grid still
        ' holds its earlier rows.
        ImpactoSeleccionado()

    End Sub

    Protected Sub btnAgregarImpacto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarImpacto.Click
        Response.Redirect("TipoImpacto.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteTipoImpacto.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
    End Sub

    Private Sub btnGuarda_Click(sender As Object, e As EventArgs) Handles btnGuarda.Click

        Dim objDao = New DaoTipoImpacto
        Dim codigo, val As Integer

        val = 0
        ' Clears the error from any earlier save before the rows are processed.
        lblImpactoNoConfigurado.Visible = False
        ' Only the rows on the grid's current page are saved.
        For Each fila As GridViewRow In gvListaImpactos.Rows
            ' The second cell must hold numeric text, or CInt throws.
            codigo = CInt(fila.Cells(1).Text)
            ' Impact type 1 is always forced ticked and stored as selected, whatever the user
            ' chose, and its result is ignored.
            If codigo = 1 Then
                CType(fila.FindControl("ckImpacto"), CheckBox).Checked = True
                objDao.GuardaTipoImpactoSeleccionado(CInt(lblIdEmpresa.Text), 1, 1)
            Else

                If CType(fila.FindControl("ckImpacto"), CheckBox).Checked = True Then

                    ' A result of 0 reports this code as not configured, e.g. code 4 adds " [Tipo
                    ' Impacto Nro.: 4]". Each failure overwrites the label, so only the last
                    ' failing code is shown.
                    val = objDao.GuardaTipoImpactoSeleccionado(CInt(lblIdEmpresa.Text), codigo, 1)

                    If val = 0 Then
                        lblImpactoNoConfigurado.Text = GetGlobalResourceObject("Idioma", "errTipoImpactoNoConfigurado") & " [Tipo Impacto Nro.: " & codigo & "]"
                        lblImpactoNoConfigurado.Visible = True
                    End If
                Else
                    ' Unticked rows are stored with flag 0, which records them as not selected.
                    objDao.GuardaTipoImpactoSeleccionado(CInt(lblIdEmpresa.Text), codigo, 0)

                End If

            End If

        Next
        ' Ticks the rows again from the stored selection after saving.
        ImpactoSeleccionado()
    End Sub
End Class
