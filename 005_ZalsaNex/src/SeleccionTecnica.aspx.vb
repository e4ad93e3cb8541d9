Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio.Mensajes
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
''' <summary>
''' Lets a user pick audit techniques for a study and then assign the study's eligible controls to
''' each chosen technique, on two tabs of a MultiView switched by a menu. Each button handler writes
''' through a DAO and then reloads the grids, either through ActualizarTecnicas or through the
''' CargarTecnica and ActualizarControles pair. While reloading, those methods raise three counters
''' that validarEstados reads to decide which range of states to mark "T" and to reload the master
''' menu. The first load copies the ids from the query string into labels, loads the study, clears
''' controls, builds the menu, checks states and permissions, and updates technique stages. Every
''' request, including postbacks, also recolours the notes button and clears some stage 5 controls.
''' </summary>
Public Class SeleccionTecnica
    Inherits BasePage
    ''' <summary>
    ''' ASP.NET creates a new page object for each request, so the three counters start at 0 every
    ''' time and only count within the current request. They are never reset within a request, so a
    ''' later call to validarEstados sees every increment made before it.
    ''' </summary>
    Dim ExistenTecnicasSinControl As Integer = 0
    Dim FaltanControlesporAsignar As Integer = 0
    Dim NoHayTecnicasSeleccionadas As Integer = 0
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The item Value holds the view index as text, so tab 0 shows view 0 and tab 1 shows view
        ' 1.
        mvTecnica.ActiveViewIndex = Int32.Parse(e.Item.Value)
        Dim i As Integer

        For i = 0 To MenuPestanas.Items.Count - 1
            ' The comparisons rely on VB converting the string Value to a number. The clicked tab
            ' is made unselectable so it cannot be clicked again, and every other tab is made
            ' selectable.
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
                ' These labels are hidden once for each tab that was not clicked, so switching
                ' tabs clears any earlier success or required-selection message.
                lblExito.Visible = False
                lblTecnicaSeleccionObligatorio.Visible = False
                lblControlSeleccionObligatorio.Visible = False

            End If
        Next
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Labels keep their Text in view state, so the ids stored here stay available on postbacks
        ' even though this block runs only on the first request.
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

            ' Query string lookups through Request are case-insensitive, so "IdEmpresa" and
            ' "idEmpresa" read the same value.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("idEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If

            MenuPestanas.Items(0).Text = String.Format(CType(Me.GetLocalResourceObject("Pestana1"), String)) & " *"
            MenuPestanas.Items(1).Text = String.Format(CType(Me.GetLocalResourceObject("Pestana2"), String)) & " *"

            ' CInt throws here if idEstudio was not supplied, because the label text would not be
            ' a number.
            CargarEstudio(CInt(lblIdEstudio.Text))
            ' ActualizarTecnicas already calls validarEstados once. The second call below runs
            ' with whatever counter values have built up by then.
            ActualizarTecnicas()

            Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7


            ' Both cleanup calls run before the menu and the states are computed, so the controls
            ' they delete are not counted.
            audDaoControlesE6yE7.EliminarControlesQueyanoPasanaPruebasCumplimiento(Request("idEstudio"))
            audDaoControlesE6yE7.EliminaControlNopasanElegidos(Request("idEstudio"))


            ' The master page is cast to EncabezadoAudap, so this page only works under that
            ' master. Both calls receive the same query string that was used to reach this page.
            DirectCast(Master, EncabezadoAudap).CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            DirectCast(Master, EncabezadoAudap).RutaPagina("0404060103", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)
            validarEstados()

            validarPermisos()

            Dim obj As New audDaoTecnicas
            ' Updates technique stages for states "C", "S" and "D" on the first load only, after
            ' the permissions check has run.
            obj.ActualizarTecnicaAuditoriaPorEtapa(Request("idEstudio"), Request("idEmpresa"), "040406", "C")
            obj.ActualizarTecnicaAuditoriaPorEtapa(Request("idEstudio"), Request("idEmpresa"), "040407", "S")
            obj.ActualizarTecnicaAuditoriaPorEtapa(Request("idEstudio"), Request("idEmpresa"), "040406", "D")


        End If
        ' Runs on every request, so the notes button colour follows any notes added while the user
        ' stays on this page.
        ValidarsiExistenToDos()

        Dim objDaoEscenarioAmenazaControl As New audDaoEscenarioAmenazaControl
        objDaoEscenarioAmenazaControl.BorrarControlesdeEtapa5queyanopasanyEstanasociadosEnEtapa6(Request("idEstudio"))


    End Sub
    Sub validarPermisos()
        Dim objDaoCierreEtapas As New audDaoCierreEtapas
        ' The stage state is read before the profile check, and its first row is used below
        ' without checking that it exists.
        Dim ds As DataSet = objDaoCierreEtapas.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim dsPerfilUsuarios As DataSet
        Dim objDaouSUARIO As New DaoUsuario
        dsPerfilUsuarios = objDaouSUARIO.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If dsPerfilUsuarios.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect ends the response by default, so the profile row is not read below
            ' when the user has no profile for this company.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' The Or operator evaluates all four conditions. The move buttons are disabled either for
        ' the listed profiles or when EstadoE6 is "T", so those users see the lists without being
        ' able to change them.
        If dsPerfilUsuarios.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsuarios.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuarios.Tables(0).Rows(0)("idPerfil") = 17 Or ds.Tables(0).Rows(0)("EstadoE6") = "T" Then
            btnPasarTodas.Enabled = False
            btnPasarUna.Enabled = False
            btnQuitarTodas.Enabled = False
            btnQuitarUna.Enabled = False
            btnControlPasa.Enabled = False
            btnControlPasaUno.Enabled = False
            btnControlQuita.Enabled = False
            btnControlQuitaUno.Enabled = False
        End If
    End Sub
    Private Sub ValidarsiExistenToDos()
        Dim tienetodopendiente As Boolean = False
        Dim objDao As New audDaoNotasauditor
        Dim ds As DataSet
        Dim dsPerfilUsuarios As DataSet
        Dim objDaouSUARIO As New DaoUsuario

        dsPerfilUsuarios = objDaouSUARIO.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Users with the Consultor profile, or profile id 17, see only their own auditor notes,
        ' filtered by their session user id. Everyone else sees the supervisor view of the notes.
        If dsPerfilUsuarios.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfilUsuarios.Tables(0).Rows(0)("idPerfil") = 17 Then
            ds = objDao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            ds = objDao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        ' Stops at the first note whose trimmed estado is "P". Having no notes at all counts as
        ' nothing pending, which gives green.
        For Each dr As DataRow In ds.Tables(0).Rows
            If Trim(dr("estado")) = "P" Then
                tienetodopendiente = True
                Exit For
            End If
        Next

        If tienetodopendiente = True Then
            btnAgregarToDos.BackColor = System.Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = System.Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Decides, from the counters and the highest finished step, which range of pages to mark "T",
    ''' and reloads the menu after changing them.
    ''' </summary>
    Sub validarEstados()
        Dim objEstadosEtapas As New audDaoEstadosEtapas
        Dim dsDatos As Data.DataSet
        dsDatos = objEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Example: with all counters at 0 and maximo below the requested id, the range up to
        ' "0404060104" is marked. If any counter is positive, only the range up to "0404060103" is
        ' marked. If all counters are 0 but maximo is not below id, nothing changes. maximo is
        ' compared with the query string value through VB's implicit conversion.
        If ExistenTecnicasSinControl = 0 And FaltanControlesporAsignar = 0 And NoHayTecnicasSeleccionadas = 0 And dsDatos.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim obj As Core.Seguridad.Dao.SiteMapDao = Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            obj.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060101", "0404060104")
            DirectCast(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

        Else
            If ExistenTecnicasSinControl > 0 Or FaltanControlesporAsignar > 0 Or NoHayTecnicasSeleccionadas > 0 Then
                Dim obj As Core.Seguridad.Dao.SiteMapDao = Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
                obj.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060101", "0404060103")
                DirectCast(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the company and study name labels from the first row returned. An unknown study id
    ''' leaves no row, and indexing row 0 then throws.
    ''' </summary>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)
        'Declaro el datset y el servicio para consultar el estudio del que quiero cargar la informacion
        Dim dsEstudio As LogicaNegocio.DsEstudio
        Dim servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno

        servicioEstudio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = servicioEstudio.CargarEstudio(idEstudio)

        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio

    End Sub
    Protected Sub btnPasarUna_Click(sender As Object, e As EventArgs) Handles btnPasarUna.Click
        Try
            Dim contadorchecks As Integer
            Dim daotecnica As New DaoTecnicaAuditoria
            Dim ds As Data.DataSet
            contadorchecks = 0
            ' Only checked rows are considered. Cell 1 holds the technique code used for the
            ' duplicate check, while the DataKey is the id that gets stored. Both use the first
            ' six characters of id as the stage.
            For Each row As GridViewRow In gvTecnicaElegible.Rows
                If DirectCast(row.FindControl("chkTecnicaElegible"), CheckBox).Checked Then
                    ds = daotecnica.ConsultarExistenciadeTecnicaSeleccionadaEnEtapa6(Request("idEstudio"), row.Cells(1).Text, Request("idEmpresa"), Microsoft.VisualBasic.Left(Request("id"), 6))
                    If ds.Tables(0).Rows.Count = 0 Then

                        daotecnica.AdicionarTecnicaSeleccionada(lblIdEstudio.Text, gvTecnicaElegible.DataKeys(row.RowIndex).Value, Microsoft.VisualBasic.Left(Request("id"), 6))
                        ' Counts only techniques actually added. Example: if two techniques are
                        ' checked and both are already selected for stage 6, the count stays 0 and
                        ' the required-selection message is shown.
                        contadorchecks = contadorchecks + 1

                    End If
                End If
            Next
            If contadorchecks > 0 Then
                lblTecnicaSeleccionObligatorio.Visible = False
            ElseIf contadorchecks = 0 Then
                lblTecnicaSeleccionObligatorio.Visible = True

                lblTecnicaSeleccionObligatorio.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "msgTecnicaSeleccionObligatoria"), String))
            End If
            ' Rebinds both grids so that added techniques leave the eligible list, and recomputes
            ' the states.
            ActualizarTecnicas()
        Catch ex As Exception

        End Try
    End Sub
    Protected Sub btnPasarTodas_Click(sender As Object, e As EventArgs) Handles btnPasarTodas.Click


        Try
            lblTecnicaSeleccionObligatorio.Visible = False
            Dim daotecnica As New DaoTecnicaAuditoria
            Dim ds As Data.DataSet
            ' Unlike btnPasarUna, checkboxes are ignored: every eligible row that is not yet
            ' selected in stage 6 is added.
            For Each row As GridViewRow In gvTecnicaElegible.Rows
                ds = daotecnica.ConsultarExistenciadeTecnicaSeleccionadaEnEtapa6(Request("idEstudio"), row.Cells(1).Text, Request("idEmpresa"), Microsoft.VisualBasic.Left(Request("id"), 6))
                If ds.Tables(0).Rows.Count = 0 Then
                    daotecnica.AdicionarTecnicaSeleccionada(lblIdEstudio.Text, gvTecnicaElegible.DataKeys(row.RowIndex).Value, Microsoft.VisualBasic.Left(Request("id"), 6))

                End If
            Next
            ActualizarTecnicas()
        Catch ex As Exception

        End Try
    End Sub

    Protected Sub btnQuitarUna_Click(sender As Object, e As EventArgs) Handles btnQuitarUna.Click
        Try
            Dim daotecnica As New DaoTecnicaAuditoria
            ' Removes each checked technique by the DataKey of the chosen grid. No existence check
            ' is needed because the grid only lists techniques that are already selected.
            For Each Row As GridViewRow In gvTecnicaElegida.Rows
                If DirectCast(Row.FindControl("chkTecnicaElegida"), CheckBox).Checked Then
                    daotecnica.QuitarTecnicaAuditoriaSeleccionada(gvTecnicaElegida.DataKeys(Row.RowIndex).Value)
                End If
            Next
            ActualizarTecnicas()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnQuitarTodas_Click(sender As Object, e As EventArgs) Handles btnQuitarTodas.Click
        Try
            Dim daotecnica As New DaoTecnicaAuditoria
            ' Removes every technique listed in the chosen grid, whether checked or not.
            For Each Row As GridViewRow In gvTecnicaElegida.Rows
                daotecnica.QuitarTecnicaAuditoriaSeleccionada(gvTecnicaElegida.DataKeys(Row.RowIndex).Value)
            Next
            ActualizarTecnicas()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the eligible and chosen technique grids for the stage given by the first six
    ''' characters of id. When techniques are chosen, it also loads the dropdown, the control lists
    ''' and the description.
    ''' </summary>
    Private Sub ActualizarTecnicas()
        Dim DaoTecnicaAuditoria As New DaoTecnicaAuditoria
        Dim ds As DataSet
        Dim ds2 As DataSet

        ds2 = DaoTecnicaAuditoria.ConsultarTecnicaPorSeleccionar(lblIdEmpresa.Text, Request("idEstudio"), "C", Microsoft.VisualBasic.Left(Request("id"), 6))

        If ds2.Tables(0).Rows.Count > 0 Then
            gvTecnicaElegible.DataSource = ds2
            gvTecnicaElegible.DataBind()
            gvTecnicaElegible.Visible = True
        Else

            ' An empty result only hides the grid and does not rebind it, so its previous rows are
            ' not cleared.
            gvTecnicaElegible.Visible = False
        End If

        ds = DaoTecnicaAuditoria.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, Request("idEstudio"), "C", Microsoft.VisualBasic.Left(Request("id"), 6), "")
        If ds.Tables(0).Rows.Count > 0 Then
            gvTecnicaElegida.DataSource = ds
            gvTecnicaElegida.DataBind()
            gvTecnicaElegida.Visible = True
            ' CargarTecnica must run before CargarDescripcionTecnica, because the description is
            ' read for the value selected in drpTecnica after it is bound.
            CargarTecnica()
            CargarDescripcionTecnica()
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = True

        Else
            gvTecnicaElegida.Visible = False
            MenuPestanas.Items(0).Selectable = True
            ' With no chosen technique, the controls tab is disabled and
            ' NoHayTecnicasSeleccionadas is counted, which pushes validarEstados into the shorter
            ' state range.
            MenuPestanas.Items(1).Enabled = False
            NoHayTecnicasSeleccionadas = NoHayTecnicasSeleccionadas + 1
        End If
        validarEstados()

    End Sub
    Protected Sub btnMantenimiento_Click(sender As Object, e As EventArgs) Handles btnMantenimiento.Click
        ' Sends the current ids and id to the technique maintenance page, tagged with
        ' modulo=Etapa6.
        Response.Redirect("~/audConfiguracion/TecnicaAuditoria.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=Etapa6")
    End Sub
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa6/TecnicasSeleccionadas.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
    ''' <summary>
    ''' Wired from the markup, since there is no Handles clause. The row is found through the
    ''' checkbox's NamingContainer, and its hidden label gives the technique id.
    ''' </summary>
    Protected Sub chkSeleccionarTecnica_CheckedChanged(sender As Object, e As EventArgs)
        Dim valor As CheckBox
        valor = CType(sender, CheckBox)
        valor.Focus()
        Dim row As GridViewRow
        row = CType(CType(sender, CheckBox).NamingContainer, GridViewRow)
        Dim lblIdTecnica As Label
        lblIdTecnica = CType(row.FindControl("lblidTecnica"), Label)
        Dim DaoTecnicaAuditoria As New DaoTecnicaAuditoria

        If valor.Checked Then
            ' Looks the technique up across states "C", "D" and "S", and shows the first match's
            ' id and description. Unchecking clears only the description box and leaves the label
            ' as it was.
            Dim estadoEtapa() As String = New String() {"C", "D", "S"}
            Dim dsTecnicaSeleccionada As Data.DataSet = DaoTecnicaAuditoria.ListarTecnicaAuditoria(lblIdEmpresa.Text, lblIdTecnica.Text, estadoEtapa)
            If dsTecnicaSeleccionada.Tables(0).Rows.Count = 0 Then
                txtDescripcionTecnica.Text = ""
                lbltecnicasseleccion.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "DescribeTecnica"), String))
            Else
                lbltecnicasseleccion.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "DescribeTecnica"), String)) & ": " & dsTecnicaSeleccionada.Tables(0).Rows(0)("id")
                txtDescripcionTecnica.Text = dsTecnicaSeleccionada.Tables(0).Rows(0)("descripcion")

            End If
        Else
            txtDescripcionTecnica.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Rebinding drpTecnica resets its selection, which is why every caller saves SelectedValue in
    ''' lbltenicaSeleccionadaendrp first and restores it afterwards.
    ''' </summary>
    Private Sub CargarTecnica()
        Dim daoTecnicaAuditoria As New DaoTecnicaAuditoria
        Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7

        Dim dsTecnicaAuditoria As Data.DataSet = daoTecnicaAuditoria.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "C", Microsoft.VisualBasic.Left(Request("id"), 6), "")
        Dim dsControlesElegidos As Data.DataSet
        Dim contadorlistas As Integer = 0
        For Each drTecnica As DataRow In dsTecnicaAuditoria.Tables(0).Rows
            ' A technique counts as finished when it has at least one chosen control. Its list
            ' text gets the localized "lblTerminado" suffix; otherwise it gets "lblEnEstudio" and
            ' is flagged TecnicaSinControl.
            dsControlesElegidos = audDaoControlesE6yE7.ControlElegidoEtapa6(lblIdEstudio.Text, drTecnica("idTecnicaAuditoriaSeleccionada"))
            If dsControlesElegidos.Tables(0).Rows.Count > 0 Then
                ' These values are written only into the in-memory rows that feed the dropdown,
                ' and no save call is made with them.
                drTecnica("descripcionLista") = drTecnica("descripcionLista") & "-" & Me.GetGlobalResourceObject("idioma", "lblTerminado")
                drTecnica("TecnicaSinControl") = False
            Else
                drTecnica("descripcionLista") = drTecnica("descripcionLista") & "-" & Me.GetGlobalResourceObject("idioma", "lblEnEstudio")
                drTecnica("TecnicaSinControl") = True
            End If
        Next
        ' Example: with three chosen techniques, one of which has no controls,
        ' ExistenTecnicasSinControl rises by 1, and validarEstados then takes the shorter range.
        For Each drTecnica1 As DataRow In dsTecnicaAuditoria.Tables(0).Rows
            If drTecnica1("TecnicaSinControl") = True Then
                ExistenTecnicasSinControl = ExistenTecnicasSinControl + 1
            End If
        Next

        drpTecnica.DataTextField = "descripcionLista"
        drpTecnica.DataValueField = "idTecnicaAuditoriaSeleccionada"

        drpTecnica.DataSource = dsTecnicaAuditoria.Tables(0)
        drpTecnica.DataBind()
        ' Callers of CargarTecnica also call ActualizarControles after restoring the selection, so
        ' on those paths it runs twice and FaltanControlesporAsignar can be raised twice.
        ActualizarControles()

    End Sub
    ''' <summary>
    ''' The handler saves the selection, rebinds, restores it, and then reloads the controls and
    ''' description for the technique just picked.
    ''' </summary>
    Private Sub drpTecnica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpTecnica.SelectedIndexChanged
        lbltenicaSeleccionadaendrp.Text = drpTecnica.SelectedValue
        CargarTecnica()
        drpTecnica.SelectedValue = lbltenicaSeleccionadaendrp.Text
        ActualizarControles()
        CargarDescripcionTecnica()
    End Sub
    Private Sub btnControlPasa_Click(sender As Object, e As EventArgs) Handles btnControlPasa.Click

        Try
            lblControlSeleccionObligatorio.Visible = False
            Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7
            ' Adds every eligible control, checked or not, to the technique selected in the
            ' dropdown.
            For Each Row As GridViewRow In gvControlElegible.Rows

                audDaoControlesE6yE7.AgregaControlElegidoEtapa6(drpTecnica.SelectedValue,
                                                                gvControlElegible.DataKeys(Row.RowIndex).Value,
                                                                lblIdEstudio.Text)

            Next
            lbltenicaSeleccionadaendrp.Text = drpTecnica.SelectedValue
            CargarTecnica()
            drpTecnica.SelectedValue = lbltenicaSeleccionadaendrp.Text
            ActualizarControles()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnControlPasaUno_Click(sender As Object, e As EventArgs) Handles btnControlPasaUno.Click
        Try
            Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7

            Dim contadorControles As Integer
            contadorControles = 0
            For Each Row As GridViewRow In gvControlElegible.Rows
                If DirectCast(Row.FindControl("chkControlElegible"), CheckBox).Checked Then
                    audDaoControlesE6yE7.AgregaControlElegidoEtapa6(drpTecnica.SelectedValue,
                                                                    gvControlElegible.DataKeys(Row.RowIndex).Value,
                                                                    lblIdEstudio.Text)
                    ' Works as a flag rather than a count: any checked row sets it to 1, and no
                    ' checked row leaves it at 0, which shows the required-control message.
                    contadorControles = 1
                End If
            Next
            If contadorControles > 0 Then
                lblControlSeleccionObligatorio.Visible = False
            ElseIf contadorControles = 0 Then
                lblControlSeleccionObligatorio.Visible = True
                lblControlSeleccionObligatorio.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "msgControlSeleccionObligatoria"), String))
            End If
            lbltenicaSeleccionadaendrp.Text = drpTecnica.SelectedValue
            CargarTecnica()
            drpTecnica.SelectedValue = lbltenicaSeleccionadaendrp.Text
            ActualizarControles()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnControlQuitaUno_Click(sender As Object, e As EventArgs) Handles btnControlQuitaUno.Click
        Try
            Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7
            ' Removes only the checked chosen controls, by DataKey. The grid holds the controls of
            ' the technique currently selected in the dropdown.
            For Each Row As GridViewRow In gvControlElegido.Rows
                If DirectCast(Row.FindControl("chkControlElegido"), CheckBox).Checked Then
                    audDaoControlesE6yE7.EliminaControlElegidoEtapa6(gvControlElegido.DataKeys(Row.RowIndex).Value)
                End If
            Next

            lbltenicaSeleccionadaendrp.Text = drpTecnica.SelectedValue
            CargarTecnica()
            drpTecnica.SelectedValue = lbltenicaSeleccionadaendrp.Text

            ActualizarControles()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnControlQuita_Click(sender As Object, e As EventArgs) Handles btnControlQuita.Click
        Try
            Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7
            ' Removes every control shown for the selected technique.
            For Each Row As GridViewRow In gvControlElegido.Rows

                audDaoControlesE6yE7.EliminaControlElegidoEtapa6(gvControlElegido.DataKeys(Row.RowIndex).Value)

            Next
            lbltenicaSeleccionadaendrp.Text = drpTecnica.SelectedValue
            CargarTecnica()
            drpTecnica.SelectedValue = lbltenicaSeleccionadaendrp.Text
            ActualizarControles()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes controls that no longer pass before listing the eligible ones, so those controls
    ''' cannot be offered or counted as pending.
    ''' </summary>
    Private Sub ActualizarControles()
        Dim audDaoControlesE6yE7 As New audDaoControlesE6yE7
        audDaoControlesE6yE7.EliminaControlNopasanElegidos(Request("idEstudio"))
        ' Eligible controls are fetched for the whole study, not per technique, so any unassigned
        ' control anywhere raises FaltanControlesporAsignar.
        Dim dsControlEElegible As Data.DataSet = audDaoControlesE6yE7.ControlElegibleEtapa6(lblIdEstudio.Text)
        If dsControlEElegible.Tables(0).Rows.Count > 0 Then
            gvControlElegible.DataSource = dsControlEElegible
            gvControlElegible.DataBind()
            gvControlElegible.Visible = True
            FaltanControlesporAsignar = FaltanControlesporAsignar + 1
        Else
            gvControlElegible.Visible = False

        End If

        ' The counter is never negative, so exactly one branch always runs. The warning appears
        ' only when controls are pending and the chosen-technique grid has rows.
        If FaltanControlesporAsignar > 0 And gvTecnicaElegida.Rows.Count > 0 Then
            lblFaltaControlesAsignar.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "FaltaControlesAsignar"), String))
            lblFaltaControlesAsignar.Visible = True
        ElseIf gvTecnicaElegida.Rows.Count = 0 Or FaltanControlesporAsignar = 0 Then
            lblFaltaControlesAsignar.Text = ""
            lblFaltaControlesAsignar.Visible = False
        End If

        ' If the dropdown has no items, SelectedValue is an empty string and is passed as the
        ' technique.
        Dim dsControlElegido As Data.DataSet = audDaoControlesE6yE7.ControlElegidoEtapa6(lblIdEstudio.Text, drpTecnica.SelectedValue)
        gvControlElegido.DataSource = dsControlElegido
        gvControlElegido.DataBind()
        validarEstados()
    End Sub
    ''' <summary>
    ''' Shows the catalogue description of the technique selected in drpTecnica. It first maps the
    ''' selected-technique id to idTecnica, and it reads row 0 of that lookup without checking that
    ''' the row exists.
    ''' </summary>
    Sub CargarDescripcionTecnica()
        Dim DaoTecnicaAuditoria As New DaoTecnicaAuditoria

        Dim estadoEtapa() As String = New String() {"C", "D", "S"}

        Dim dsTecnicaseleccionada As Data.DataSet = DaoTecnicaAuditoria.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, Request("idEstudio"), "C", Microsoft.VisualBasic.Left(Request("id"), 6), drpTecnica.SelectedValue)
        Dim dsTecnicaAuditoria As Data.DataSet = DaoTecnicaAuditoria.ListarTecnicaAuditoria(lblIdEmpresa.Text,
                                                                                            dsTecnicaseleccionada.Tables(0).Rows(0)("idTecnica"), estadoEtapa)
        If dsTecnicaAuditoria.Tables(0).Rows.Count = 0 Then
            txtDescripcionTecnicaVerificar.Text = ""
        Else
            txtDescripcionTecnicaVerificar.Text = dsTecnicaAuditoria.Tables(0).Rows(0)("descripcion")
        End If
    End Sub
    ''' <summary>
    ''' Wired from the markup like the technique checkbox. Checking a control shows its detail and
    ''' id, and unchecking clears only the detail box.
    ''' </summary>
    Protected Sub chkSeleccionarControl_CheckedChanged(sender As Object, e As EventArgs)
        Dim valor As CheckBox
        valor = CType(sender, CheckBox)
        valor.Focus()
        Dim row As GridViewRow
        row = CType(CType(sender, CheckBox).NamingContainer, GridViewRow)
        Dim lblIdControl As Label
        lblIdControl = CType(row.FindControl("lblidControl"), Label)
        Dim DaoControl As New DaoControl
        If valor.Checked Then
            Dim dsControlSeleccionado As Data.DataSet = DaoControl.ConsultarControlPoridControl(lblIdControl.Text)
            If dsControlSeleccionado.Tables(0).Rows.Count = 0 Then
                txtDescripcionControl.Text = ""
                lblControlSel.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "DescribeControl"), String))
            Else
                txtDescripcionControl.Text = dsControlSeleccionado.Tables(0).Rows(0)("detalleControl")
                lblControlSel.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "DescribeControl"), String)) & ": " & dsControlSeleccionado.Tables(0).Rows(0)("idControl")
            End If
        Else
            txtDescripcionControl.Text = ""
        End If
    End Sub
    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click

        ' Opens the auditor notes list with the same ids. Those notes are what
        ' ValidarsiExistenToDos uses to colour this button.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") _
                        & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnReporteControlesXTecnica_Click(sender As Object, e As EventArgs) Handles btnReporteControlesXTecnica.Click

        ' Opens the report of controls per selected technique with the current ids.
        Response.Redirect("~/Reportes/audEtapa6/ControlesSeleccionadosxTecnicaSeleccionada.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") _
                        & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
