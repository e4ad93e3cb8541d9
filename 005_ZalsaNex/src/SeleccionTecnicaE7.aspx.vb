Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.Core.Seguridad.Modelo
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Partial Public Class SeleccionTecnicaE7
    Inherits BasePage

    ''' <summary>
    ''' Switches the multiview to the view whose index is the clicked item's Value, then walks every
    ''' tab. The clicked tab is made unselectable only when its value is 0 or 1; any other clicked
    ''' value leaves its Selectable flag as it was. Every other tab is made selectable again.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The item Value must be an integer string, or Integer.Parse throws a FormatException
        ' before any tab is touched.
        mvTecnica.ActiveViewIndex = Integer.Parse(e.Item.Value)

        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If i = CDbl(e.Item.Value) Then
                If (CDbl(e.Item.Value) = 0) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If (CDbl(e.Item.Value) = 1) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
                ' The success label is hidden inside the loop, once for each tab that was not
                ' clicked, so with two or more tabs it always ends up hidden.
                lblExito.Visible = False
            End If

        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on the first request. Later postbacks rely on the values kept in the
        ' labels and controls between requests.
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            ' The company and study ids from the query string are copied into labels, which the
            ' handlers below read.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("idEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If
            ' CargarEstudio takes an Integer, so the study label text must convert to a number
            ' here.
            CargarEstudio(lblIdEstudio.Text)
            ' The grids and the technique dropdown must be bound before ValidaEstado runs, because
            ' it reads their rows and items to decide the stage state.
            ActualizarTecnicas()
            Dim componentePagina As EncabezadoAudap
            ' The master page must be an EncabezadoAudap, or this assignment fails at run time.
            componentePagina = Me.Master
            componentePagina.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, lblIdEstudio.Text, lblIdEmpresa.Text)
            componentePagina.RutaPagina("0404070103", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)

            ' The order matters: the pending-notes colour is set first, then Permisos disables the
            ' move buttons, then ValidaEstado records the stage state and reloads the menu.
            ValidarsiExistenToDos()
            Permisos()
            ValidaEstado()

        End If

    End Sub
    ''' <summary>
    ''' Disables all eight buttons that move techniques and cifras when either check matches. It
    ''' never re-enables them, and it runs only on the first load.
    ''' </summary>
    Private Sub Permisos()
        Dim daoCierre As New audDaoCierreEtapas
        ' Reads row 0 without a count check, so the stage query must return at least one row for
        ' this study.
        Dim dtsCierre As DataSet = daoCierre.ConsultarEstadoEtapa(Request("idEstudio"))
        ' A stage state of "T" locks the lists regardless of the user's profile.
        If dtsCierre.Tables(0).Rows(0)("EstadoE7") = "T" Then
            btnCifraPasa.Enabled = False
            btnCifraPasaUno.Enabled = False
            btnCifraQuita.Enabled = False
            btnCifraQuitaUno.Enabled = False
            btnPasarTodas.Enabled = False
            btnPasarUna.Enabled = False
            btnQuitarTodas.Enabled = False
            btnQuitarUna.Enabled = False
        End If
        Dim usuario As New ConfiguracionEmpresa.DaoUsuario
        ' Looks up the profile for the session user within this company. The session must hold a
        ' Sesion object under WebCambios.DATOS_SESION.
        Dim dtsUsuario As DataSet = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim perfil = dtsUsuario.Tables(0).Rows(0)("idPerfil")
        ' Two named profiles and the literal ids 6 and 17 all get a read-only view of the lists.
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            btnCifraPasa.Enabled = False
            btnCifraPasaUno.Enabled = False
            btnCifraQuita.Enabled = False
            btnCifraQuitaUno.Enabled = False
            btnPasarTodas.Enabled = False
            btnPasarUna.Enabled = False
            btnQuitarTodas.Enabled = False
            btnQuitarUna.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Chooses the notes query by profile, then colours the notes button: red if any note's trimmed
    ''' estado is "P", green otherwise, including when there are no notes at all.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim ToDoPendiente As Boolean = False
        Dim daoNotas As New audDaoNotasauditor
        Dim dtsNotas As DataSet
        Dim usuario As New ConfiguracionEmpresa.DaoUsuario
        Dim dtsUsuario As DataSet = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Consultor and profile id 17 see only notes filtered by the session user's id. Every
        ' other profile gets the supervisor query, which takes no user id.
        If dtsUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or dtsUsuario.Tables(0).Rows(0)("idPerfil") = 17 Then
            dtsNotas = daoNotas.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dtsNotas = daoNotas.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)

        End If

        For Each Fila As DataRow In dtsNotas.Tables(0).Rows
            If Trim(Fila("estado")) = "P" Then
                ToDoPendiente = True
                ' The first pending note is enough to decide the colour, so the scan stops there.
                Exit For
            End If
        Next
        If ToDoPendiente Then
            btnAgregarToDos.BackColor = Color.Red
        Else
            btnAgregarToDos.BackColor = Color.Green
        End If
    End Sub
    ''' <summary>
    ''' Fetches the study through the service locator and shows the company and study names from its
    ''' first row, so the study must exist.
    ''' </summary>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)
        Dim objservicio As ISistemaGestionRiesgosEtapaUno
        objservicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = objservicio.CargarEstudio(idEstudio)

        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
    End Sub


    ''' <summary>
    ''' Adds each checked technique, identified by the grid's data key, with the first six
    ''' characters of the "id" query value. The page refreshes only if at least one technique was
    ''' added.
    ''' </summary>
    Protected Sub btnPasarUna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPasarUna.Click
        Dim dao As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim pasoTecnica As Boolean = False
        For Each row As GridViewRow In gvTecnicaElegible.Rows
            If DirectCast(row.FindControl("chkTecnicaElegible"), CheckBox).Checked Then
                dao.AdicionarTecnicaSeleccionada(lblIdEstudio.Text, gvTecnicaElegible.DataKeys(row.RowIndex).Value, Left(Request("id"), 6))
                pasoTecnica = True
            End If
        Next
        If pasoTecnica Then
            ActualizarTecnicas()
            ' Passing "0404070103", the same code this page gives RutaPagina, makes ValidaEstado
            ' use it as the upper menu bound instead of computing one.
            ValidaEstado("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Adds every row of the eligible grid whatever its checkbox says. When that grid was bound to
    ''' Nothing it has no rows, so nothing happens.
    ''' </summary>
    Protected Sub btnPasarTodas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPasarTodas.Click
        Dim dao As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim pasoTecnica As Boolean = False
        For Each row As GridViewRow In gvTecnicaElegible.Rows
            dao.AdicionarTecnicaSeleccionada(lblIdEstudio.Text, gvTecnicaElegible.DataKeys(row.RowIndex).Value, Left(Request("id"), 6))
            pasoTecnica = True
        Next
        If pasoTecnica Then
            ActualizarTecnicas()
            ValidaEstado("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Removes the checked selected techniques. The id is read from the text of the third cell
    ''' rather than from a data key, so that column must render the technique id as plain text.
    ''' </summary>
    Protected Sub btnQuitarUna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuitarUna.Click
        Dim dao As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim pasoTecnica As Boolean = False

        For Each row As GridViewRow In gvTecnicaElegida.Rows
            If DirectCast(row.FindControl("chkTecnicaElegida"), CheckBox).Checked Then
                dao.EliminarTecnicaAuditoriaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, row.Cells(2).Text)
                pasoTecnica = True
            End If
        Next
        If pasoTecnica Then
            ActualizarTecnicas()
            ValidaEstado("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Removes every row of the selected grid, with the same dependence on the third cell's text as
    ''' the single-row removal.
    ''' </summary>
    Private Sub btnQuitarTodas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuitarTodas.Click
        Dim dao As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim pasoTecnica As Boolean = False
        For Each row As GridViewRow In gvTecnicaElegida.Rows
            dao.EliminarTecnicaAuditoriaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, row.Cells(2).Text)
            pasoTecnica = True
        Next
        If pasoTecnica Then
            ActualizarTecnicas()
            ValidaEstado("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Rebinds both technique grids from two queries, then drives the dependent state. When
    ''' techniques are selected, it fills the dropdown, refreshes the cifra grids and enables the
    ''' second tab; otherwise the second tab is disabled.
    ''' </summary>
    Private Sub ActualizarTecnicas()
        Dim daotecnica As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim dtstecnica As DataSet
        dtstecnica = daotecnica.ConsultarTecnicaPorSeleccionar(lblIdEmpresa.Text, lblIdEstudio.Text, "S", Left(Request("id"), 6))
        If dtstecnica.Tables(0).Rows.Count > 0 Then

            gvTecnicaElegible.DataSource = dtstecnica
            gvTecnicaElegible.DataBind()
            gvTecnicaElegible.Visible = True
        Else
            ' Binding Nothing clears the rows, so the add handlers see an empty grid and do
            ' nothing.
            gvTecnicaElegible.DataSource = Nothing
            gvTecnicaElegible.DataBind()
            gvTecnicaElegible.Visible = False
        End If
        Dim dtsTecnicaGrid As DataSet

        dtsTecnicaGrid = daotecnica.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "S", Left(Request("id"), 6), "")

        ' The technique report is only offered when at least one technique has been selected.
        btnReporte.Enabled = dtsTecnicaGrid.Tables(0).Rows.Count > 0

        If dtsTecnicaGrid.Tables(0).Rows.Count > 0 Then
            gvTecnicaElegida.DataSource = dtsTecnicaGrid
            gvTecnicaElegida.DataBind()

            gvTecnicaElegida.Visible = True
            ' CargarTecnica must run before ActualizaCifras, because the chosen-cifra query
            ' filters by the dropdown's SelectedValue.
            CargarTecnica()
            ActualizaCifras()
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = True
        Else
            gvTecnicaElegida.Visible = False
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
        End If
    End Sub

    Protected Sub btnMantenimiento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimiento.Click
        ' Sends the user to technique maintenance, carrying the ids and Modulo=Etapa7.
        Response.Redirect("~/audConfiguracion/TecnicaAuditoria.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&Modulo=Etapa7")

    End Sub

    ''' <summary>
    ''' Reached from a checkbox inside the eligible grid. The row is found through the checkbox's
    ''' NamingContainer, and its lblidTecnica supplies the technique number.
    ''' </summary>
    Protected Sub chkSeleccionarTecnica_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)
        chk.Focus()
        Dim row As GridViewRow = CType(chk.NamingContainer, GridViewRow)
        Dim lblNumeroTecnica As Label = CType(row.FindControl("lblidTecnica"), Label)
        Dim daotecnica As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        If chk.Checked Then
            lblTecnicasSeleccion.Text = Me.GetLocalResourceObject("DescribeTecnica") & ": " & lblNumeroTecnica.Text
            Dim dtstecnica As DataSet
            Dim estados() As String = {"C", "D", "S"}
            ' Lists the technique in states "C", "D" or "S" and shows the first row's description.
            ' An empty result or an unchecked box clears the text.
            dtstecnica = daotecnica.ListarTecnicaAuditoria(lblIdEmpresa.Text, lblNumeroTecnica.Text, estados)
            If dtstecnica.Tables(0).Rows.Count = 0 Then
                txtDescripcionTecnica.Text = ""
            Else
                txtDescripcionTecnica.Text = dtstecnica.Tables(0).Rows(0)("descripcion")
            End If
        Else
            txtDescripcionTecnica.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' idTecnica is the dropdown value, not the technique number. The selected-technique row is
    ''' fetched first, and its "id" column is then used to look up the technique's description.
    ''' </summary>
    Public Sub DescribirTecnica(ByVal idTecnica As Integer)
        Dim dtstecnica, dtsSeleccionada As DataSet
        Dim estados() As String = {"C", "D", "S"}
        Dim daotecnica As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        dtsSeleccionada = daotecnica.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "S", Left(Request("id"), 6), idTecnica)
        ' Reads row 0 of the selection query, so the dropdown value must match an existing
        ' selected technique.
        dtstecnica = daotecnica.ListarTecnicaAuditoria(lblIdEmpresa.Text, dtsSeleccionada.Tables(0).Rows(0)("id"), estados)



        ' When no description row is found, only the text box is cleared; the label keeps whatever
        ' it showed before.
        If dtstecnica.Tables(0).Rows.Count = 0 Then
            txtDescripcionTecnicaVerificar.Text = ""
        Else
            lblTEcnicaSeleccionada.Text = Me.GetLocalResourceObject("DescribeTecnica") & ": " & dtsSeleccionada.Tables(0).Rows(0)("id")
            txtDescripcionTecnicaVerificar.Text = dtstecnica.Tables(0).Rows(0)("descripcion")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the dropdown of selected techniques. Each entry is named "id - nombre" followed by
    ''' the SinRelacion marker; for example, id 5 with nombre "Entrevista" becomes "5 - Entrevista"
    ''' plus that marker. CambiarEstadoLista later swaps the marker for techniques that have cifras.
    ''' </summary>
    Private Sub CargarTecnica()
        Dim dao As New audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim dts As DataSet = dao.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "S", Left(Request("id"), 6), "")
        For Each Fila As DataRow In dts.Tables(0).Rows
            Fila("nombre") = Fila("id") & " - " & Fila("nombre") & Me.GetLocalResourceObject("SinRelacion")
        Next
        drpTecnica.DataTextField = "nombre"
        drpTecnica.DataValueField = "idTecnicaAuditoriaSeleccionada"
        drpTecnica.DataSource = dts.Tables(0)
        drpTecnica.DataBind()
        ' After DataBind the first item is selected, so the first technique is described. This
        ' only runs when the selected list is not empty, so the dropdown has a value here.
        DescribirTecnica(drpTecnica.SelectedValue)
    End Sub

    ''' <summary>
    ''' Refreshes the dropdown markers and decides the stage state. The stage counts as complete
    ''' only if some cifra is chosen for the current technique, no eligible cifra rows remain, and
    ''' no dropdown item still carries the SinRelacion marker. The menus from "0404070101" are
    ''' marked "T" up to an upper bound, and the master menu is reloaded.
    ''' </summary>
    Private Sub ValidaEstado(Optional ByVal MenuLimite As String = "")
        ' The markers must be refreshed first, because the loop below reads them.
        CambiarEstadoLista()
        btnReporteCifra.Enabled = gvCifraElegida.Rows.Count > 0
        Dim etapaVerde As Boolean = True
        For Each item As ListItem In drpTecnica.Items
            If item.Text.Contains(Me.GetLocalResourceObject("SinRelacion")) Then
                etapaVerde = False
                Exit For
            End If
        Next
        Dim encabezado As EncabezadoAudap
        Dim rutaNombre As String
        Dim daoSitio As New SiteMapDao
        If gvCifraElegida.Rows.Count > 0 And gvCifraElegible.Rows.Count = 0 And etapaVerde Then
            'CambiaVerde
            Dim ultimoMenu As String = daoSitio.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            ' The comparison is between strings. A later last-finished menu such as "0404070105"
            ' compared with "0404070103" is kept, while an earlier one such as "0404070102" is
            ' replaced by "0404070105".
            Dim despuesDe As String = IIf(ultimoMenu > "0404070103", ultimoMenu, "0404070105")
            ' Every button handler passes "0404070103", so the computed bound is used only from
            ' Page_Load.
            If MenuLimite <> "" Then
                despuesDe = MenuLimite
            End If
            daoSitio.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070101", despuesDe)
            Dim daoCifra As New audCifra
            ' Runs only on the complete branch, after the menus are marked.
            daoCifra.AgregaEstudioAmenaza(CInt(lblIdEstudio.Text))
        Else
            ' When the stage is not complete, the menus are marked only up to "0404070103".
            daoSitio.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070101", "0404070103")
        End If
        encabezado = Me.Master
        rutaNombre = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
        encabezado.CargarMenu("0404", 6, rutaNombre, lblIdEstudio.Text, lblIdEmpresa.Text)

    End Sub
    ''' <summary>
    ''' Resets every item to the SinRelacion marker, then switches back to ConRelacion the items
    ''' whose value appears as idTecnicaAuditoriaSeleccionada in the cifra-to-technique query.
    ''' Running it twice gives the same text. The technique names must not themselves contain either
    ''' marker text.
    ''' </summary>
    Private Sub CambiarEstadoLista()
        Dim daotecnica As New audCifra
        Dim dts As DataSet = daotecnica.CifraConTecnica(lblIdEmpresa.Text, lblIdEstudio.Text)
        For i As Integer = 0 To drpTecnica.Items.Count - 1
            ' The Replace arguments 1 and -1 mean start at the first character and replace every
            ' occurrence.
            drpTecnica.Items(i).Text = Replace(drpTecnica.Items(i).Text, Me.GetLocalResourceObject("ConRelacion"), Me.GetLocalResourceObject("SinRelacion"), 1, -1)
            For Each fila As DataRow In dts.Tables(0).Rows
                If drpTecnica.Items(i).Value = fila("idTecnicaAuditoriaSeleccionada") Then
                    drpTecnica.Items(i).Text = Replace(drpTecnica.Items(i).Text, Me.GetLocalResourceObject("SinRelacion"), Me.GetLocalResourceObject("ConRelacion"), 1, -1)
                    ' One matching cifra row is enough to mark the technique as related.
                    Exit For
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Changing the technique rebinds the chosen-cifra grid for it and shows its description. It
    ''' does not call ValidaEstado, so the stage state is not recomputed here.
    ''' </summary>
    Private Sub drpTecnica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTecnica.SelectedIndexChanged
        ActualizaCifras()
        DescribirTecnica(drpTecnica.SelectedValue)
    End Sub
    ''' <summary>
    ''' Checks every eligible cifra and reuses the single-add handler, so both paths share the
    ''' duplicate check.
    ''' </summary>
    Private Sub btnCifraPasa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCifraPasa.Click
        For Each row As GridViewRow In gvCifraElegible.Rows
            DirectCast(row.FindControl("chkCifraElegible"), CheckBox).Checked = True
        Next
        btnCifraPasaUno_Click(sender, e)
    End Sub

    Private Sub btnCifraPasaUno_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCifraPasaUno.Click
        Dim dao As New audEtapaSiete.audCifra
        Dim dts As DataSet
        Dim PasoCifra As Boolean = False
        For Each row As GridViewRow In gvCifraElegible.Rows
            If DirectCast(row.FindControl("chkCifraElegible"), CheckBox).Checked Then
                ' Asks whether this cifra is already linked to the technique, and adds the link
                ' only when the query returns no rows. Duplicates are skipped, and they do not
                ' count as a change.
                dts = dao.ConsultaCifraTecnica(drpTecnica.SelectedValue, gvCifraElegible.DataKeys(row.RowIndex).Value)
                If dts.Tables(0).Rows.Count = 0 Then
                    dao.AgregaCifraTecnica(drpTecnica.SelectedValue, gvCifraElegible.DataKeys(row.RowIndex).Value)
                    PasoCifra = True
                End If
            End If
        Next
        If PasoCifra Then
            ActualizaCifras()
            CambiarEstadoLista()
            ' ValidaEstado calls CambiarEstadoLista again itself, so the markers end up consistent
            ' either way.
            ValidaEstado("0404070103")
        End If

    End Sub

    ''' <summary>
    ''' Removes the links between the current dropdown technique and each checked chosen cifra,
    ''' identified by the grid's data key.
    ''' </summary>
    Private Sub btnCifraQuitaUno_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCifraQuitaUno.Click
        Dim dao As New audEtapaSiete.audCifra
        Dim PasoCifra As Boolean = False
        For Each row As GridViewRow In gvCifraElegida.Rows
            If DirectCast(row.FindControl("chkCifraElegida"), CheckBox).Checked Then
                dao.EliminaCifraTecnica(drpTecnica.SelectedValue, gvCifraElegida.DataKeys(row.RowIndex).Value)
                PasoCifra = True
            End If
        Next
        If PasoCifra Then
            ActualizaCifras()
            CambiarEstadoLista()
            ValidaEstado("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Checks every chosen cifra and delegates to the single-remove handler.
    ''' </summary>
    Private Sub btnCifraQuita_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCifraQuita.Click
        For Each row As GridViewRow In gvCifraElegida.Rows
            DirectCast(row.FindControl("chkCifraElegida"), CheckBox).Checked = True
        Next
        btnCifraQuitaUno_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The eligible cifras depend only on the company and study, while the chosen cifras are
    ''' filtered by the dropdown's current technique.
    ''' </summary>
    Private Sub ActualizaCifras()
        Dim dao As New audEtapaSiete.audCifra
        Dim dts As DataSet
        dts = dao.CifraTecnicaElegible(lblIdEmpresa.Text, lblIdEstudio.Text)
        If dts.Tables(0).Rows.Count > 0 Then
            gvCifraElegible.DataSource = dts
            gvCifraElegible.DataBind()
            gvCifraElegible.Visible = True
        Else
            ' An empty eligible result hides the grid without rebinding it.
            gvCifraElegible.Visible = False
        End If
        Dim dtsElegido As DataSet
        ' The chosen grid is always rebound, even when the query returns no rows.
        dtsElegido = dao.CifraTecnicaElegida(lblIdEmpresa.Text, lblIdEstudio.Text, drpTecnica.SelectedValue)
        gvCifraElegida.DataSource = dtsElegido
        gvCifraElegida.DataBind()
    End Sub
    ''' <summary>
    ''' Reached from a checkbox inside a cifra grid. The description is cleared first, so unchecking
    ''' a box leaves it empty, and checking one shows the "detalle" of the first matching row.
    ''' </summary>
    Protected Sub chkCifra_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim chk As CheckBox = CType(sender, CheckBox)
        chk.Focus()
        Dim row As GridViewRow = CType(chk.NamingContainer, GridViewRow)
        Dim lblNumeroCifra As Label = CType(row.FindControl("lblidCifra"), Label)
        Dim daoCifra As New audEtapaSiete.audCifra
        txtDescripcionCifra.Text = ""
        If chk.Checked Then
            lblControlSel.Text = Me.GetLocalResourceObject("DescribeCifra") & ": " & lblNumeroCifra.Text


            Dim dtscifra As DataSet = daoCifra.ConsultarCifrasCriticas(lblIdEmpresa.Text, lblIdEstudio.Text, lblNumeroCifra.Text)
            If dtscifra.Tables(0).Rows.Count > 0 Then
                txtDescripcionCifra.Text = dtscifra.Tables(0).Rows(0)("detalle")

            End If

        End If

    End Sub

    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarToDos.Click
        ' Opens the auditor notes list, carrying the ids and the full "id" query value.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' One handler serves both report buttons and tells them apart by the sender's ID. The ids come
    ''' from the request's query string rather than from the labels.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click, btnReporteCifra.Click
        Dim boton As Button = CType(sender, Button)

        If boton.ID = "btnReporte" Then
            Response.Redirect("~/Reportes/audEtapa7/TecnicaSeleccionadaE7.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
        ElseIf boton.ID = "btnReporteCifra" Then
            Response.Redirect("~/Reportes/audEtapa7/TecnicaCifra.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

End Class
