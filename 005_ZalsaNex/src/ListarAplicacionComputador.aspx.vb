Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Administracion
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Code-behind for a page that lists, searches, creates, edits and deletes application records for
''' one company. It switches between a list view (vwConsulta) and an edit form (vwEdicion) in one
''' MultiView. The hidden-style labels lblIdEmpresa and lblIdAplicacionComputador carry the ids that
''' every later handler reads.
''' </summary>
Public Class ListarAplicacionComputador
    Inherits ZalsaNex.BasePage


    ''' <summary>
    ''' Runs its setup only on the first request. Postbacks rely on the ids already written into the
    ''' labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            ' The company name is looked up only when IdEmpresa is present in the request.
            ' Permisos still converts lblIdEmpresa.Text with CInt further down.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
            End If
            ' When idAplicacion is given, it becomes the filter passed to
            ' ListarAplicacionComputador each time the list is reloaded.
            If Not IsNothing(Request("idAplicacion")) Then
                lblIdAplicacionComputador.Text = Request("idAplicacion")
            End If

            Dim paginaMaster As EncabezadoAudap
            paginaMaster = DirectCast(Master, EncabezadoAudap)
            ' Builds the query string shared by the menu and the breadcrumb. For example, company
            ' 5 and user 12 give "?idEmpresa=5&idUsuario=12".
            Dim QueryString As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            paginaMaster.CargarMenu("0403", 8, QueryString, 0, lblIdEmpresa.Text)
            paginaMaster.RutaPagina("0403020108", QueryString)
            ' The list is bound first, then an empty "select" entry is added to the dropdown, and
            ' only then does Permisos hide controls according to the user's profile.
            CargarAplicacionComputador()
            WebCambios.adicionaVacioADropDownSeleccione(drpTipoProcesamiento)
            Permisos()
        End If
    End Sub


    ''' <summary>
    ''' The label text is converted implicitly to Integer here. The name comes from the first row of
    ''' TblEmpresa, so it assumes the company exists.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)


        Dim iConfiguracionEmpresa As IConfiguracionEmpresa
        iConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = iConfiguracionEmpresa.CargarEmpresa(IdEmpresa)

        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Reads the profile of the session user in the current company from the first row returned.
    ''' For the listed profiles, it disables both add buttons and hides grid column 5.
    ''' </summary>
    Private Sub Permisos()

        Dim iUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

        ' Requires a Sesion object stored under WebCambios.DATOS_SESION and a numeric
        ' lblIdEmpresa.
        Dim ds = iUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        Dim rls = ds.Tables(0).Rows(0)
        Dim perfil As Object = rls("idPerfil")
        If perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            btnAgregarPunto.Enabled = False
            btnAgregar.Enabled = False
            gvListaAplicacionComputador.Columns(5).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Binds the first table of the list for whatever id the label currently holds. Handlers clear
    ''' or restore that label before calling this.
    ''' </summary>
    Private Sub CargarAplicacionComputador()

        Dim iAplicacionComputador As New AccesoDatosImpl.ConfiguracionEmpresa.DaoAplicacionComputador

        Dim ds As DataSet = iAplicacionComputador.ListarAplicacionComputador(lblIdAplicacionComputador.Text)

        gvListaAplicacionComputador.DataSource = ds.Tables(0)
        gvListaAplicacionComputador.DataBind()
    End Sub

    ''' <summary>
    ''' Sets the new page index first. Then, if both a criterion text and a criterion option are
    ''' present, it reruns the search so paging stays within the filtered results. Otherwise it
    ''' rebinds the full list fetched above.
    ''' </summary>
    Private Sub gvListaAplicacionComputador_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaAplicacionComputador.PageIndexChanging

        Dim iAplicacionComputador As New AccesoDatosImpl.ConfiguracionEmpresa.DaoAplicacionComputador

        Dim ds As DataSet = iAplicacionComputador.ListarAplicacionComputador(lblIdAplicacionComputador.Text)

        gvListaAplicacionComputador.PageIndex = e.NewPageIndex
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaAplicacionComputador.DataSource = ds.Tables(0)
            gvListaAplicacionComputador.DataBind()
        End If

        ' Permissions are reapplied after every paging rebind.
        Permisos()
    End Sub

    ''' <summary>
    ''' Handles row commands whose CommandArgument is the application id. EDITAR fills the form from
    ''' the stored record. ELIMINAR deletes the record and refreshes the list.
    ''' </summary>
    Private Sub gvListaPuntoInteres_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAplicacionComputador.RowCommand

        Dim iAplicacionComputador As New AccesoDatosImpl.ConfiguracionEmpresa.DaoAplicacionComputador
        Dim ds As DataSet

        Select Case e.CommandName
            Case "EDITAR"

                ds = iAplicacionComputador.ListarAplicacionComputador(e.CommandArgument)

                txtNombreAplicativo.Text = ds.Tables(0).Rows(0).Item("NombreAplicativo")
                txtObjetivoAplicacion.Text = ds.Tables(0).Rows(0).Item("ObjetivoAplicacion")
                txtDatosAplicativo.Text = ds.Tables(0).Rows(0).Item("DatosAplicativo")

                ' The stored TipoProcesamiento must match one of the dropdown's item values for
                ' this assignment to succeed.
                drpTipoProcesamiento.SelectedValue = ds.Tables(0).Rows(0).Item("TipoProcesamiento")
                ' Storing the id makes the next btnAceptar click update this record instead of
                ' inserting a new one.
                lblIdAplicacionComputador.Text = ds.Tables(0).Rows(0).Item("idAplicacionComputador")

                mvAplicacionComputador.SetActiveView(vwEdicion)


            Case "ELIMINAR"
                iAplicacionComputador.EliminarAplicacionComputador(e.CommandArgument)
                ' The label is cleared before the reload, so the list is requested with an empty
                ' id.
                lblIdAplicacionComputador.Text = ""
                CargarAplicacionComputador()

        End Select

    End Sub

    ''' <summary>
    ''' An empty id label means insert, and a filled one means update. An insert writes the returned
    ''' id back into the label, so a second click on Aceptar updates that same record rather than
    ''' inserting again.
    ''' </summary>
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click

        Dim iAplicacionComputador As New AccesoDatosImpl.ConfiguracionEmpresa.DaoAplicacionComputador

        If lblIdAplicacionComputador.Text = "" Then
            lblIdAplicacionComputador.Text = iAplicacionComputador.GuardarAplicacionComputador(txtNombreAplicativo.Text.Trim(), txtObjetivoAplicacion.Text.Trim(), drpTipoProcesamiento.SelectedValue, txtDatosAplicativo.Text.Trim(), lblIdEmpresa.Text)

        Else
            iAplicacionComputador.ActualizarAplicacionComputador(txtNombreAplicativo.Text.Trim(), txtObjetivoAplicacion.Text.Trim(), drpTipoProcesamiento.SelectedValue, txtDatosAplicativo.Text.Trim(), lblIdAplicacionComputador.Text)
        End If

    End Sub

    ''' <summary>
    ''' Both add buttons share this handler. Blanking the id label guarantees that the following
    ''' Aceptar performs an insert.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregar.Click, btnAgregarPunto.Click

        txtNombreAplicativo.Text = ""
        txtObjetivoAplicacion.Text = ""
        txtDatosAplicativo.Text = ""
        ' An index of -1 clears the dropdown selection.
        drpTipoProcesamiento.SelectedIndex = -1
        lblIdAplicacionComputador.Text = ""

        mvAplicacionComputador.SetActiveView(vwEdicion)

    End Sub

    ''' <summary>
    ''' Searches by "codigo" or "nombre". Any other selected value leaves the page unchanged.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click

        Dim iAplicacionComputador As New AccesoDatosImpl.ConfiguracionEmpresa.DaoAplicacionComputador
        Dim ds As DataSet

        If rblCriterio.SelectedValue = "codigo" Then

            Dim idAplicacionComputador As Integer
            ' Only numeric text reaches the query. For example, "12" searches id 12, while "abc"
            ' shows the invalid-code message and hides the grid.
            If Integer.TryParse(txtCriterio.Text, idAplicacionComputador) Then
                'El Parse se usa por si el usuario digito caracteres especiales y este pueda ser convertido a integer.
                idAplicacionComputador = CType(txtCriterio.Text, Integer)

                ds = iAplicacionComputador.ListarAplicacionComputador(idAplicacionComputador)

                ' With no rows, the grid is hidden and the localized "not found" message is shown
                ' instead.
                If ds.Tables(0).Rows.Count() <= 0 Then

                    gvListaAplicacionComputador.Visible = False
                    lblNoAplicacion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                    lblNoAplicacion.Visible = True
                Else

                    gvListaAplicacionComputador.DataSource = ds.Tables(0)
                    gvListaAplicacionComputador.DataBind()
                    gvListaAplicacionComputador.Visible = True
                    lblNoAplicacion.Visible = False
                    lblCodigoNoValido.Visible = False
                End If
            Else
                lblCodigoNoValido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                lblCodigoNoValido.Visible = True
                gvListaAplicacionComputador.Visible = False
                lblNoAplicacion.Visible = False
            End If

        ElseIf rblCriterio.SelectedValue = "nombre" Then

            Dim nombre As String = txtCriterio.Text
            ' The name search receives only the text typed by the user.
            ds = iAplicacionComputador.ConsultarAplicacionComputadorPorNombre(nombre)

            If ds.Tables(0).Rows.Count() <= 0 Then

                gvListaAplicacionComputador.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoAplicacion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                lblNoAplicacion.Visible = True
                lblCodigoNoValido.Visible = False
            Else

                gvListaAplicacionComputador.DataSource = ds.Tables(0)
                gvListaAplicacionComputador.DataBind()
                gvListaAplicacionComputador.Visible = True
                lblNoAplicacion.Visible = False
                lblCodigoNoValido.Visible = False
            End If

        End If
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Forwards the company id and the user id to the report page.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteAplicacionComputador.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Replaces the processing-type code in cell 3 with localized text: "L", "A" and "T" map to the
    ''' Linea, Ambos and Lote resources. Any other code keeps its bound value.
    ''' </summary>
    Private Sub gvListaAplicacionComputador_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAplicacionComputador.RowDataBound

        If (e.Row.RowType = DataControlRowType.DataRow) Then

            Dim tipoProcesamiento As Object
            tipoProcesamiento = e.Row.DataItem("tipoProcesamiento")

            If (tipoProcesamiento = "L") Then
                e.Row.Cells(3).Text = CStr(Me.GetLocalResourceObject("Linea"))
            ElseIf (tipoProcesamiento = "A") Then
                e.Row.Cells(3).Text = CStr(Me.GetLocalResourceObject("Ambos"))
            ElseIf (tipoProcesamiento = "T") Then
                e.Row.Cells(3).Text = CStr(Me.GetLocalResourceObject("Lote"))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Undo restores the id from the original request, or an empty string if there was none. It
    ''' then reloads the list and returns to the list view, discarding any unsaved form edits.
    ''' </summary>
    Private Sub btnDeshacer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeshacer.Click
        lblIdAplicacionComputador.Text = If(Request("idAplicacion"), "")
        CargarAplicacionComputador()
        mvAplicacionComputador.SetActiveView(vwConsulta)
    End Sub
End Class
