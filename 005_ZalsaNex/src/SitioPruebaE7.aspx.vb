Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes.Dispatcher
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao

Public Class SitioPruebaE7

    Inherits BasePage

    ''' <summary>
    ''' Per-area counter used only inside ValidaSitiosCompletosElegidosEtapaCinco. It is reset to 0
    ''' after each chosen area is examined, so a value left from one area never carries into the
    ''' next.
    ''' </summary>
    Private ContadorAreasComoSitio As Integer

    ''' <summary>
    ''' Switches the MultiView to the view whose index is the clicked item's value, then updates the
    ''' tabs. The clicked tab becomes non-selectable so it cannot be clicked again while active, and
    ''' every other tab becomes selectable. For example, clicking value "2" shows view 2, locks item
    ''' 2, and unlocks items 0, 1 and 3.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As MenuEventArgs) Handles MenuPestanas.MenuItemClick

        ' The item value must parse as an integer and be a valid view index, or Integer.Parse or
        ' the MultiView throws.
        mvSeleccionSitiosPrueba.ActiveViewIndex = Integer.Parse(e.Item.Value)
        ' marcaremos la pestaña seleccionada
        For i As Integer = 0 To MenuPestanas.Items.Count - 1

            ' Compares the Integer loop index with the String item value through implicit numeric
            ' conversion. Only values 0 to 3 reach a Selectable = False assignment below; any
            ' other value leaves the clicked item's Selectable as it was.
            If i = e.Item.Value Then

                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

                If e.Item.Value = 2 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 3 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
                ' Runs for each tab other than the clicked one, so switching tabs hides any
                ' success message left by an earlier button handler.
                lblExito.Visible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' On the first request, styles the menu, copies the company and study ids into labels, builds
    ''' the master menu, binds all grids and applies tab and permission checks. validarEstados runs
    ''' on every request, postbacks included. The binding calls must come before
    ''' ValidarPestannaSitios and validarEstados, because those read the Rows.Count of
    ''' gvListaAreaElegibles, gvListaAreasOrganizacionales and gvSitioDebil.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True

            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black

            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

            ' The labels then carry the ids for later handlers, several of which read
            ' lblIdEstudio.Text instead of the query string. If a key is absent, the label keeps
            ' its markup text.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The label text is converted to Integer for ObtenerNombresDeEstudioYEmpresa, so it
            ' must hold a numeric study id.
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)
            ' Master must be an EncabezadoAudap. The menu links rebuild the query string from the
            ' two labels plus the incoming idUsuario value.
            Dim enc As EncabezadoAudap = Master
            enc.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, lblIdEstudio.Text, lblIdEmpresa.Text)
            enc.RutaPagina("0404070101", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)
            ' The eligible and chosen area grids are bound before the checklist grid, and all
            ' three before ValidarPestannaSitios, which enables tab 0 from their row counts.
            CargarAreasEtapa5Elegibles()
            CargarAreasEtapa5Elegidas()
            CargarAreasEtapa6()
            ConsultarAreasOficinas()
            ValidarPestannaSitios()
            ValidarsiExistenToDos()
            Permisos()

        End If
        ' Recomputes the tab 2 state and the stored stage status on each request. On postbacks it
        ' works from the rows the grids carry over from the previous request, because Page_Load
        ' binds them only on the first request.
        validarEstados()
    End Sub

    ''' <summary>
    ''' Counts the chosen areas that have no site in the checklist site set. It returns that count,
    ''' plus one when the set itself is empty. Each chosen area is matched either through its office
    ''' rows from AreasConOficinasPruebas or, when it has none, by its own idArea. The result is
    ''' written to the in-memory AreaComoSitio column. Example: the chosen areas are 10, 11 and 12,
    ''' none has office rows, and the checklist holds sites for 10 and 12. The flags come out True,
    ''' False, True, so the method returns 1.
    ''' </summary>
    Public Function ValidaSitiosCompletosElegidosEtapaCinco() As Integer
        Dim daoSitios As New DaoSitio
        Dim AreaEtapa6 As New audDaoAreasE6yE7
        Dim Estados As New audDaoEstadosEtapas
        ' The first six characters of the "id" query value act as the stage key for the site
        ' queries throughout this page.
        Dim ds As DataSet = daoSitios.ConsultarSitioSeleccionadoCheckListPorSitio(Request("idEstudio"), (Left(Request("id"), 6)), "")
        Dim dsMaximo As DataSet = Estados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim contador As Integer = 0
        Dim Areacontador As Integer = 0
        Dim ds1 As DataSet
        Dim s As DataSet = AreaEtapa6.ConsultarAreaEtapa5Elegidas(Request("idEstudio"), "")

        ' An empty checklist set counts as one incomplete item and disables tab index 2.
        If ds.Tables(0).Rows.Count = 0 Then
            contador = contador + 1

            MenuPestanas.Items(2).Enabled = False
        ElseIf ds.Tables(0).Rows.Count > 0 Then
            MenuPestanas.Items(2).Selectable = True
            If s.Tables(0).Rows.Count > 0 Then
                For Each fila1 As DataRow In s.Tables(0).Rows
                    ' Fetches the office rows linked to this chosen area for the current stage.
                    ds1 = AreaEtapa6.AreasConOficinasPruebas(Request("idEstudio"), Left(Request("id"), 6), fila1!idArea)
                    If ds1.Tables(0).Rows.Count > 0 Then
                        For Each FilaOficinasPruebas As DataRow In ds1.Tables(0).Rows

                            ' Counts every pairing of an office row and a checklist site with the
                            ' same idArea. A single match is enough to mark the area as having a
                            ' site.
                            For Each fila As DataRow In ds.Tables(0).Rows
                                If fila!idArea = FilaOficinasPruebas!idArea Then
                                    ContadorAreasComoSitio = ContadorAreasComoSitio + 1

                                End If
                            Next

                        Next


                    Else


                        ' Areas without office rows are matched directly against the checklist
                        ' sites by the area's own idArea.
                        For Each fila As DataRow In ds.Tables(0).Rows
                            If fila!idArea = fila1!idArea Then
                                ContadorAreasComoSitio = ContadorAreasComoSitio + 1

                            End If
                        Next


                    End If
                    ' Stores the per-area outcome on the DataRow, and the loop below reads it
                    ' back. The field is then cleared so the next area starts from zero.
                    If ContadorAreasComoSitio > 0 Then
                        fila1!AreaComoSitio = True
                    Else
                        fila1!AreaComoSitio = False
                    End If
                    ContadorAreasComoSitio = 0

                Next


            End If

        End If
        ' Every chosen area flagged False adds one, so the return value is zero only when each
        ' chosen area has a site and the checklist set is not empty.
        For Each fila As DataRow In s.Tables(0).Rows
            If fila!AreaComoSitio = False Then
                contador = contador + 1
            End If
        Next


        Return contador

    End Function


    ''' <summary>
    ''' Builds contador from three conditions, uses it to enable or disable tab index 2, and then
    ''' records the stage status through SiteMapDao. The conditions are: an empty checklist set;
    ''' weak sites shown with no chosen areas and no chosen stage-6 areas; or weak sites and chosen
    ''' areas where some area lacks a site and no stage-6 area is chosen. Example: the checklist has
    ''' rows, gvSitioDebil shows 2 rows, 1 of 3 chosen areas lacks a site, and
    ''' ConsultarAreaEtapa6Elegidas is empty. Then contador is 1, and tab 2 is disabled when the
    ''' chosen-area grid has rows.
    ''' </summary>
    Public Sub validarEstados()
        Dim daoSitios As New DaoSitio
        Dim AreaEtapa6 As New audDaoAreasE6yE7
        Dim Estados As New audDaoEstadosEtapas
        Dim ds As DataSet = daoSitios.ConsultarSitioSeleccionadoCheckListPorSitio(Request("idEstudio"), (Left(Request("id"), 6)), "")
        Dim dsMaximo As DataSet = Estados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim contador As Integer = 0
        Dim Areacontador As Integer = 0
        Dim s As DataSet = AreaEtapa6.ConsultarAreaEtapa5Elegidas(Request("idEstudio"), "")
        Dim areaE6 As DataSet = AreaEtapa6.ConsultarAreaEtapa6Elegidas(Request("idEstudio"))


        ' When the checklist set has rows, tab 2 is only made selectable here. Its Enabled state
        ' comes from the branches further down or from an earlier request.
        If ds.Tables(0).Rows.Count = 0 Then
            contador = contador + 1

            MenuPestanas.Items(2).Enabled = False
        ElseIf ds.Tables(0).Rows.Count > 0 Then
            MenuPestanas.Items(2).Selectable = True
        End If
        If ((gvSitioDebil.Rows.Count > 0 And s.Tables(0).Rows.Count = 0)) Then
            If areaE6.Tables(0).Rows.Count = 0 Then
                contador = contador + 1
            End If
        ElseIf gvSitioDebil.Rows.Count > 0 And s.Tables(0).Rows.Count > 0 Then
            If (ValidaSitiosCompletosElegidosEtapaCinco() > 0 And areaE6.Tables(0).Rows.Count = 0) Then
                contador = contador + 1
            End If

        End If


        ' Any chosen stage-6 area enables tab 2 regardless of contador. When there are no stage-6
        ' areas and the chosen-area grid is empty, no branch matches and tab 2 keeps the state set
        ' above.
        If areaE6.Tables(0).Rows.Count > 0 And gvListaAreasOrganizacionales.Rows.Count = 0 Then
            MenuPestanas.Items(2).Enabled = True
            MenuPestanas.Items(2).Selectable = True
        ElseIf areaE6.Tables(0).Rows.Count > 0 And gvListaAreasOrganizacionales.Rows.Count > 0 Then
            MenuPestanas.Items(2).Enabled = True
            MenuPestanas.Items(2).Selectable = True

        ElseIf areaE6.Tables(0).Rows.Count = 0 And ((gvListaAreasOrganizacionales.Rows.Count > 0 And contador > 0)) Then
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(2).Selectable = False
        ElseIf areaE6.Tables(0).Rows.Count = 0 And ((gvListaAreasOrganizacionales.Rows.Count > 0 And contador = 0)) Then

            MenuPestanas.Items(2).Enabled = True
            MenuPestanas.Items(2).Selectable = True
        End If


        ' VB's And does not short-circuit, so this line calls
        ' ValidaSitiosCompletosElegidosEtapaCinco and reads Rows(0) of dsMaximo even when contador
        ' is not zero; that query must therefore return at least one row. maximo is compared with
        ' the raw "id" query value.
        If (contador = 0 And (ValidaSitiosCompletosElegidosEtapaCinco() = 0 And dsMaximo.Tables(0).Rows(0)!maximo < Request("id"))) Then
            Dim enc As EncabezadoAudap

            Dim dao1 As SiteMapDao = SiteMapDao.ObtenerInstancia

            ' The complete case passes "0404070102" as the last code. The incomplete case below
            ' passes "0404070101". Both then reload the master menu with 8 so it reflects the
            ' stored status.
            dao1.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070102")
            enc = Master
            enc.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), Request("idEstudio"), Request("idEmpresa"))

        ElseIf contador > 0 Then
            Dim enc As EncabezadoAudap

            Dim dao As SiteMapDao = SiteMapDao.ObtenerInstancia

            dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070101")
            enc = Master
            enc.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), Request("idEstudio"), Request("idEmpresa"))

        End If


        ' Runs last so that tab 0 reflects the grids as they stand after any rebinding done by the
        ' caller.
        ValidarPestannaSitios()
    End Sub

    ''' <summary>
    ''' Disables every editing button when the study's EstadoE7 value is "T", or when the user's
    ''' profile is Lider_del_equipo, Gestor_de_empresa, or the numeric values 17 or 6. Both queries
    ''' must return at least one row, because Rows(0) is read directly.
    ''' </summary>
    Private Sub Permisos()
        Dim Dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim ds As DataSet
        ds = Dao.ConsultarEstadoEtapa(Request("idEstudio"))

        If ds.Tables(0).Rows(0)!EstadoE7 = "T" Then
            btnAgregar.Enabled = False
            btndesSelUno.Enabled = False
            btndesSelTodos.Enabled = False
            btnSelUno.Enabled = False
            btnSelTodos.Enabled = False
            btnAgregarSitiosE6.Enabled = False
        End If

        Dim daoUsuarios As New DaoUsuario
        Dim dsu As DataSet

        ' The session must hold a Sesion object under WebCambios.DATOS_SESION, or the cast and
        ' IdUsuario access fail.
        dsu = daoUsuarios.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim idperfil = dsu.Tables(0).Rows(0).Item("idPerfil")

        If idperfil = Sesion.perfilEnum.Lider_del_equipo OrElse idperfil = 17 OrElse idperfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idperfil = 6 Then

            btnAgregar.Enabled = False
            btndesSelUno.Enabled = False
            btndesSelTodos.Enabled = False
            btnSelUno.Enabled = False
            btnSelTodos.Enabled = False
            btnAgregarSitiosE6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colours btnAgregarToDos red when any note for this study, company and id has state "P", and
    ''' green otherwise, including when there are no notes. Users with the Consultor profile or
    ''' profile 17 see only their own notes. Other users get the supervisor query.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()

        Dim estadoT As Boolean = False
        Dim DaoNotas As New audDaoNotasauditor
        Dim ds As DataSet

        Dim daoUsuarios As New DaoUsuario
        Dim dsu As DataSet

        dsu = daoUsuarios.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If dsu.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsu.Tables(0).Rows(0).Item("idPerfil") = 17 Then

            ds = DaoNotas.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)


        Else
            ds = DaoNotas.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        For Each fila As DataRow In ds.Tables(0).Rows
            ' Trim lets padded state values still compare equal to "P". The loop stops at the
            ' first match.
            If Trim(fila("estado")) = "P" Then
                estadoT = True
                Exit For
            End If
        Next

        If estadoT Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Binds the weak-site grid for the study. An empty result disables tab index 1 instead of
    ''' binding. The stage-6 report button and the grid's visibility both follow the grid's row
    ''' count after the bind.
    ''' </summary>
    Public Sub CargarAreasEtapa6()
        Dim AreaEtapa6 As New audDaoAreasE6yE7
        Dim s As DataSet = AreaEtapa6.ConsultarAreaEtapa6(lblIdEstudio.Text)
        If s.Tables(0).Rows.Count > 0 Then
            gvSitioDebil.DataSource = s.Tables(0)
            gvSitioDebil.DataBind()
        Else
            MenuPestanas.Items(1).Enabled = False
        End If


        btnReporteE6.Enabled = gvSitioDebil.Rows.Count > 0

        btnReporteE6.Enabled = btnReporteE6.Enabled
        gvSitioDebil.Visible = btnReporteE6.Enabled


    End Sub

    ''' <summary>
    ''' Tab 0 ends up enabled when either the eligible-area grid or the chosen-area grid has rows,
    ''' and disabled only when both are empty.
    ''' </summary>
    Public Sub ValidarPestannaSitios()

        If gvListaAreaElegibles.Rows.Count > 0 And gvListaAreasOrganizacionales.Rows.Count > 0 Then

            MenuPestanas.Items(0).Enabled = True

        ElseIf gvListaAreaElegibles.Rows.Count = 0 And gvListaAreasOrganizacionales.Rows.Count > 0 Then
            MenuPestanas.Items(0).Enabled = True
        ElseIf gvListaAreaElegibles.Rows.Count = 0 And gvListaAreasOrganizacionales.Rows.Count = 0 Then
            MenuPestanas.Items(0).Enabled = False
        ElseIf gvListaAreaElegibles.Rows.Count > 0 And gvListaAreasOrganizacionales.Rows.Count = 0 Then
            MenuPestanas.Items(0).Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Binds the eligible areas using the query-string study id. An empty result only hides the
    ''' grid.
    ''' </summary>
    Public Sub CargarAreasEtapa5Elegibles()
        Dim audDao As New audDaoAreasE6yE7
        Dim ds As DataSet = audDao.ConsultarAreaEtapa5Elegibles(Request("idEstudio"))

        If ds.Tables(0).Rows.Count > 0 Then
            gvListaAreaElegibles.DataSource = ds.Tables(0)
            gvListaAreaElegibles.DataBind()
            gvListaAreaElegibles.Visible = True
        Else
            gvListaAreaElegibles.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Before binding, writes oficinaSeleccionPruebas on each chosen area: its idArea when
    ''' AreasConOficinasPruebas returns rows for it, else 0. Example: area 15 with two office rows
    ''' gets 15, and area 16 with none gets 0. The row handlers treat a lblTieneoficinaPrueba text
    ''' of "0" as an area without offices.
    ''' </summary>
    Public Sub CargarAreasEtapa5Elegidas()
        Dim audDao As New audDaoAreasE6yE7
        Dim ds1 As DataSet
        Dim ds As DataSet = audDao.ConsultarAreaEtapa5Elegidas(lblIdEstudio.Text, "")

        For Each fila As DataRow In ds.Tables(0).Rows
            ds1 = audDao.AreasConOficinasPruebas(lblIdEstudio.Text, Left(Request("id"), 6), fila!idArea)
            If ds1.Tables(0).Rows.Count > 0 Then
                fila!oficinaSeleccionPruebas = fila!idArea
            Else
                fila!oficinaSeleccionPruebas = 0
            End If
        Next

        If ds.Tables(0).Rows.Count > 0 Then
            gvListaAreasOrganizacionales.DataSource = ds.Tables(0)
            gvListaAreasOrganizacionales.DataBind()
            gvListaAreasOrganizacionales.Visible = True
        Else
            gvListaAreasOrganizacionales.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' For data rows only, a non-"0" office marker pre-checks ChkSeleccionarOficinas and shows
    ''' lnkAsignar; otherwise the link is hidden. btnAgregar later compares the checkbox against
    ''' this marker to find what the user changed.
    ''' </summary>
    Protected Sub gvListaAreasOrganizacionales_RowDataBound(
                                                                    ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAreasOrganizacionales.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim chk As CheckBox = e.Row.FindControl("ChkSeleccionarOficinas")
            Dim lblOficina As Label = e.Row.FindControl("lblTieneoficinaPrueba")

            If lblOficina.Text <> "0" Then
                chk.Checked = True
                Dim lnk As LinkButton = CType(e.Row.FindControl("lnkAsignar"), LinkButton)
                lnk.Visible = True
            Else
                Dim lnk As LinkButton = CType(e.Row.FindControl("lnkAsignar"), LinkButton)
                lnk.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the checklist sites for the study and stage. The site report button is enabled only
    ''' when there is something to report.
    ''' </summary>
    Private Sub ConsultarAreasOficinas()
        Dim daoSitios As New DaoSitio
        Dim ds As DataSet = daoSitios.ConsultarSitioSeleccionadoCheckListPorSitio(lblIdEstudio.Text, (Left(Request("id"), 6)), "")

        If ds.Tables(0).Rows.Count > 0 Then
            gvAreasYOficinasPruebas.DataSource = ds.Tables(0)
            gvAreasYOficinasPruebas.DataBind()
            gvAreasYOficinasPruebas.Visible = True
            btnReporte.Enabled = True
        Else
            gvAreasYOficinasPruebas.Visible = False
            btnReporte.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the site given by the command argument, then rebinds from ConsultarSitio. This is a
    ''' different query from the one ConsultarAreasOficinas uses to fill the grid first. The Catch
    ''' rethrows ExceptionLogicaNegocio with its stack unchanged.
    ''' </summary>
    Private Sub gvAreasYOficinasMonitoreo_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvAreasYOficinasPruebas.RowCommand

        Try
            If e.CommandName = "ELIMINAR" Then

                Dim daoSitios As New DaoSitio

                daoSitios.EliminaSitio(lblIdEstudio.Text, e.CommandArgument)

                Dim ds As DataSet = daoSitios.ConsultarSitio(lblIdEstudio.Text, (Left(Request("id"), 6)), "")

                gvAreasYOficinasPruebas.DataSource = ds.Tables(0)
                gvAreasYOficinasPruebas.DataBind()


            End If
        Catch ex As ExceptionLogicaNegocio
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The page index must be set before DataBind, and the data source is reloaded because the grid
    ''' holds no data source of its own across postbacks.
    ''' </summary>
    Protected Sub gvAreasYOficinasPruebas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvAreasYOficinasPruebas.PageIndexChanging

        Dim daoSitios As New DaoSitio

        Dim ds As DataSet = daoSitios.ConsultarSitio(lblIdEstudio.Text, (Left(Request("id"), 6)), "")
        gvAreasYOficinasPruebas.PageIndex = e.NewPageIndex
        gvAreasYOficinasPruebas.DataSource = ds.Tables(0)
        gvAreasYOficinasPruebas.DataBind()


    End Sub


    ''' <summary>
    ''' One handler serves three buttons and dispatches on the sender's ID. Each target report
    ''' receives the same company, study, user and id values. Response.Redirect ends the current
    ''' request.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click, btnReporteE5.Click, btnReporteE6.Click
        Dim boton As Button = CType(sender, Button)
        Dim idBoton As String = boton.ID

        If idBoton = "btnReporte" Then
            Response.Redirect("~/Reportes/audEtapa7/SitioPruebaSeleccionadoE7.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf idBoton = "btnReporteE5" Then
            Response.Redirect("~/Reportes/audEtapa7/SitioPruebaSeleccionadoE5.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf idBoton = "btnReporteE6" Then
            Response.Redirect("~/Reportes/audEtapa7/SitioPruebaSeleccionadoE6.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

        End If

    End Sub
    ''' <summary>
    ''' Reads the first TblEstudio row, so the study must exist or the index access throws.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim Dao As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim DsEstudio As DsEstudio = Dao.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = DsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = DsEstudio.TblEstudio(0).nombreEmpresa

    End Sub


    ''' <summary>
    ''' Compares each chosen-area row's checkbox with its office marker. A newly checked area gets
    ''' its office links added. A newly unchecked area that had offices loses them. Either way,
    ''' sites for that area and stage with a null idSitioDebilidad are then removed. Every unchecked
    ''' row, with or without offices, is queued as an area-level site with office 0 and zone 0.
    ''' Example: A is checked with marker "0", B is unchecked with marker "15", and C is unchecked
    ''' with marker "0". A gains offices, B loses them, and both B and C are queued.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregar.Click

        Dim seleccion As CheckBox
        Dim DaoSitio As New DaoSitio
        Dim DaoEstudioArea As New DaoEstudioArea
        Dim DsEstudioArea As DsEstudioArea
        Dim dsSitios As New DsSitio
        Dim ds As DataSet
        Dim dsCheckList As New DsSitiosCheckList
        ' A single checklist row is reused; its idSitio is overwritten before each
        ' AgregaSitioSeleccionado call.
        dsCheckList.TblSitiosCheckList.AddTblSitiosCheckListRow(dsCheckList.TblSitiosCheckList.NewTblSitiosCheckListRow)
        Dim i As Integer = 0
        Dim lblAreas As Label
        Dim lblOficina As Label
        For Each fila As GridViewRow In gvListaAreasOrganizacionales.Rows

            If fila.RowType = DataControlRowType.DataRow Then
                seleccion = CType(fila.FindControl("ChkSeleccionarOficinas"), CheckBox)
                lblOficina = CType(fila.FindControl("lblTieneoficinaPrueba"), Label)
                lblAreas = CType(fila.FindControl("lblEstudioArea"), Label)
                ' The area id comes from the second cell's text and is converted implicitly to
                ' Integer.
                Dim IdArea As Integer = fila.Cells(1).Text


                If seleccion.Checked Then


                    If lblOficina.Text = "0" Then

                        DaoSitio.AgregaAreasConOficina(IdArea, lblAreas.Text, Left(Request("id"), 6), lblIdEstudio.Text)
                        ds = DaoSitio.ConsultarSitioPoridAreayEstudio(lblIdEstudio.Text, IdArea, Left(Request("id"), 6), "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            For Each filta As DataRow In ds.Tables(0).Rows
                                If IsDBNull(filta!idSitioDebilidad) Then
                                    DaoSitio.EliminaSitio(lblIdEstudio.Text, filta!idSitio)
                                    dsCheckList.TblSitiosCheckList.Rows(0)!idSitio = filta!idSitio
                                    DaoSitio.EliminaSitioElegido(lblIdEstudio.Text, filta!idSitio)

                                End If
                            Next

                        End If
                    End If
                ElseIf Not seleccion.Checked Then

                    If lblOficina.Text <> "0" Then

                        DaoSitio.EliminaAreasConOficina(IdArea, lblAreas.Text, Left(Request("id"), 6), Request("idEstudio"))
                        DaoSitio.EliminaAreasSinDebilidadConOficina(IdArea, lblAreas.Text, Left(Request("id"), 6), lblIdEstudio.Text)
                        ds = DaoSitio.ConsultarSitioPoridAreayEstudio(lblIdEstudio.Text, IdArea, Left(Request("id"), 6), "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            For Each filta As DataRow In ds.Tables(0).Rows
                                If IsDBNull(filta!idSitioDebilidad) Then
                                    DaoSitio.EliminaSitio(lblIdEstudio.Text, filta!idSitio)
                                    dsCheckList.TblSitiosCheckList.Rows(0)!idSitio = filta!idSitio
                                    DaoSitio.EliminaSitioElegido(lblIdEstudio.Text, filta!idSitio)
                                End If
                            Next

                        End If
                    End If

                    ' ConsultarAreasPorIdEstudio must return at least one row for the area, since
                    ' TblEstudioArea(0) supplies idEstudioArea.
                    DsEstudioArea = DaoEstudioArea.ConsultarAreasPorIdEstudio(Request("idEstudio"), IdArea)
                    dsSitios.tblSitio.AddtblSitioRow(dsSitios.tblSitio.NewtblSitioRow)
                    ' i indexes the row just appended, because rows are only ever added at the end
                    ' and i grows by one for each.
                    dsSitios.tblSitio(i).idArea = IdArea
                    dsSitios.tblSitio(i).idEstudio = lblIdEstudio.Text
                    dsSitios.tblSitio(i).idEstudioArea = DsEstudioArea.TblEstudioArea(0).idEstudioArea
                    dsSitios.tblSitio(i).idOficina = 0
                    dsSitios.tblSitio(i).idZona = 0
                    dsSitios.tblSitio(i).idEtapa = Left(Request("id"), 6)
                    i = i + 1

                End If

            End If

        Next

        Try
            Dim idSitio As Long = 0
            For Each fila As DsSitio.tblSitioRow In dsSitios.tblSitio

                ' Skips a queued area that already has a site with the same zone and office. This
                ' lookup uses the literal stage key "040407" rather than the first six characters
                ' of id.
                ds = DaoSitio.ConsultarSitioAreaZonaOficina(lblIdEstudio.Text, "040407", fila!idArea, fila!idZona, fila!idOficina)
                If ds.Tables(0).Rows.Count = 0 Then

                    idSitio = DaoSitio.AgregaSitio(fila)

                    dsCheckList.TblSitiosCheckList.Rows(0)!idSitio = idSitio
                    DaoSitio.AgregaSitioSeleccionado(dsCheckList.TblSitiosCheckList.Rows(0))

                End If
            Next fila
            ' The status is recomputed first, and the redirect then reloads the page through the
            ' first-request path so every grid is rebound from the database.
            validarEstados()

            Response.Redirect("SitioPruebaE7.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

        Catch ex As ExceptionLogicaNegocio
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' ASIGNAR opens the office assignment page for the area in the command argument, passing along
    ''' the page's ids. An ExceptionLogicaNegocio raised here is caught and ignored.
    ''' </summary>
    Protected Sub gvListaAreasOrganizacionales_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAreasOrganizacionales.RowCommand
        Try
            If e.CommandName = "ASIGNAR" Then
                Response.Redirect("AsignarOficinaE7.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idArea=" & e.CommandArgument)
            End If

        Catch ex As ExceptionLogicaNegocio

        End Try
    End Sub
    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarToDos.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
    ''' <summary>
    ''' The page index is set before rebinding, using a fresh query of the stage-6 areas.
    ''' </summary>
    Private Sub gvSitioDebil_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvSitioDebil.PageIndexChanging
        Dim AreaEtapa6 As New audDaoAreasE6yE7
        Dim s As DataSet = AreaEtapa6.ConsultarAreaEtapa6(lblIdEstudio.Text)
        gvSitioDebil.PageIndex = e.NewPageIndex
        gvSitioDebil.DataSource = s.Tables(0)

        gvSitioDebil.DataBind()

    End Sub

    ''' <summary>
    ''' Queues one area-level site, with office 0 and zone 0, for each checked eligible area that
    ''' has no site yet for this stage. Each queued site is then inserted and registered in the
    ''' checklist. When nothing is queued, the success message is hidden and no data or status
    ''' changes.
    ''' </summary>
    Protected Sub btnSelUno_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelUno.Click

        Dim seleccion As CheckBox
        Dim DaoSitio As New DaoSitio
        Dim DaoEstudioArea As New DaoEstudioArea
        Dim DsEstudioArea As DsEstudioArea
        Dim dsSitios As New DsSitio
        Dim ds As DataSet
        Dim i As Integer = 0
        Dim lblAreas As Label
        For Each row As GridViewRow In gvListaAreaElegibles.Rows

            If row.RowType = DataControlRowType.DataRow Then
                seleccion = CType(row.FindControl("chkAreaSeleccionada"), CheckBox)
                lblAreas = CType(row.FindControl("lblEstudioArea"), Label)
                Dim IdArea As Integer = row.Cells(1).Text
                If seleccion.Checked Then
                    ' The existence check keeps an area from getting a second site for the same
                    ' stage.
                    ds = DaoSitio.ConsultarSitioPoridAreayEstudio(Request("idEstudio"), IdArea, Left(Request("id"), 6), "")
                    DsEstudioArea = DaoEstudioArea.ConsultarAreasPorIdEstudio(Request("idEstudio"), IdArea)
                    If ds.Tables(0).Rows.Count = 0 Then
                        dsSitios.tblSitio.AddtblSitioRow(dsSitios.tblSitio.NewtblSitioRow)
                        dsSitios.tblSitio(i).idArea = IdArea
                        dsSitios.tblSitio(i).idEstudio = Request("idEstudio")
                        dsSitios.tblSitio(i).idEstudioArea = DsEstudioArea.TblEstudioArea(0).idEstudioArea
                        dsSitios.tblSitio(i).idOficina = 0
                        dsSitios.tblSitio(i).idZona = 0
                        dsSitios.tblSitio(i).idEtapa = Left(Request("id"), 6)
                        i = i + 1


                    End If

                End If
            End If
        Next
        Try
            Dim dsCheckList As New DsSitiosCheckList
            dsCheckList.TblSitiosCheckList.AddTblSitiosCheckListRow(dsCheckList.TblSitiosCheckList.NewTblSitiosCheckListRow)
            If dsSitios.tblSitio.Rows.Count > 0 Then

                Dim idSitio As Long = 0
                For Each fila As DsSitio.tblSitioRow In dsSitios.tblSitio
                    idSitio = DaoSitio.AgregaSitio(fila)
                    dsCheckList.TblSitiosCheckList.Rows(0)!idSitio = idSitio
                    DaoSitio.AgregaSitioSeleccionado(dsCheckList.TblSitiosCheckList.Rows(0))

                Next fila
                ' The grids are rebound before ValidarPestannaSitios and validarEstados because
                ' both read grid row counts.
                CargarAreasEtapa5Elegibles()
                CargarAreasEtapa5Elegidas()
                ConsultarAreasOficinas()
                ValidarPestannaSitios()
                Dim dao1 As SiteMapDao = New SiteMapDao()
                ' Writes the "0404070101" status first. validarEstados then overwrites it with
                ' "0404070102" when every chosen area has a site and the stored maximum allows it.
                dao1.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070101")
                validarEstados()
                ' GetGlobalResourceObject reads lblExito from the Idioma resource file. The result
                ' goes through String.Format with no arguments.
                lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                CargarAreasEtapa5Elegibles()
            ElseIf dsSitios.tblSitio.Rows.Count = 0 Then
                lblExito.Visible = False

            End If


        Catch ex As ExceptionLogicaNegocio
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Behaves like btnSelUno but ignores the checkboxes, queuing every eligible area that has no
    ''' site for this stage. GridView.Rows holds only data rows, so no RowType test is needed. The
    ''' refresh, status update and success message run even when nothing was queued.
    ''' </summary>
    Protected Sub btnSelTodos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelTodos.Click

        Dim DaoSitio As New DaoSitio
        Dim DaoEstudioArea As New DaoEstudioArea
        Dim DsEstudioArea As DsEstudioArea
        Dim dsSitios As New DsSitio
        Dim ds As DataSet
        Dim i As Integer = 0
        Dim lblAreas As Label
        For Each row As GridViewRow In gvListaAreaElegibles.Rows


            lblAreas = CType(row.FindControl("lblEstudioArea"), Label)
            Dim IdArea As Integer = row.Cells(1).Text

            ds = DaoSitio.ConsultarSitioPoridAreayEstudio(Request("idEstudio"), IdArea, Left(Request("id"), 6), "")
            DsEstudioArea = DaoEstudioArea.ConsultarAreasPorIdEstudio(Request("idEstudio"), IdArea)
            If ds.Tables(0).Rows.Count = 0 Then
                dsSitios.tblSitio.AddtblSitioRow(dsSitios.tblSitio.NewtblSitioRow)
                dsSitios.tblSitio(i).idArea = IdArea
                dsSitios.tblSitio(i).idEstudio = Request("idEstudio")
                dsSitios.tblSitio(i).idEstudioArea = DsEstudioArea.TblEstudioArea(0).idEstudioArea
                dsSitios.tblSitio(i).idOficina = 0
                dsSitios.tblSitio(i).idZona = 0
                dsSitios.tblSitio(i).idEtapa = Left(Request("id"), 6)
                i = i + 1


            End If

        Next

        Try
            Dim dsCheckList As New DsSitiosCheckList
            dsCheckList.TblSitiosCheckList.AddTblSitiosCheckListRow(dsCheckList.TblSitiosCheckList.NewTblSitiosCheckListRow)

            Dim idSitio As Long = 0
            For Each fila As DsSitio.tblSitioRow In dsSitios.tblSitio
                idSitio = DaoSitio.AgregaSitio(fila)
                dsCheckList.TblSitiosCheckList.Rows(0)!idSitio = idSitio
                DaoSitio.AgregaSitioSeleccionado(dsCheckList.TblSitiosCheckList.Rows(0))

            Next fila
            CargarAreasEtapa5Elegibles()
            CargarAreasEtapa5Elegidas()
            ConsultarAreasOficinas()
            ValidarPestannaSitios()
            Dim dao1 As SiteMapDao = New SiteMapDao()
            dao1.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070101")
            validarEstados()
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

        Catch ex As ExceptionLogicaNegocio
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' For each chosen area whose ChkDeseleccion is checked, removes its office links when its
    ''' marker is not "0", then deletes every site for that area and stage. The refresh, status
    ''' update and success message run whether or not any row was checked.
    ''' </summary>
    Protected Sub btndesSelUno_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndesSelUno.Click

        Dim seleccion As CheckBox
        Dim DaoSitio As New DaoSitio
        Dim DaoEstudioArea As New DaoEstudioArea

        Dim dsSitios As New DsSitio
        Dim ds As DataSet
        Dim i As Integer = 0
        Dim lblAreas As Label
        Dim lblOficinas As Label
        For Each fila As GridViewRow In gvListaAreasOrganizacionales.Rows

            If fila.RowType = DataControlRowType.DataRow Then
                seleccion = CType(fila.FindControl("ChkDeseleccion"), CheckBox)
                lblAreas = CType(fila.FindControl("lblEstudioArea"), Label)
                lblOficinas = CType(fila.FindControl("lblTieneoficinaPrueba"), Label)
                Dim IdArea As Integer = fila.Cells(1).Text
                If seleccion.Checked Then

                    If lblOficinas.Text = "0" Then
                        ds = DaoSitio.ConsultarSitioPoridAreayEstudio(Request("idEstudio"), IdArea, Left(Request("id"), 6), "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            For Each filta As DataRow In ds.Tables(0).Rows
                                ' This one-argument EliminaSitio overload deletes by site id
                                ' alone. The row handler and btnAgregar use the two-argument form
                                ' with the study id.
                                DaoSitio.EliminaSitio(filta!idSitio)
                            Next

                        End If


                    ElseIf lblOficinas.Text <> "0" Then
                        DaoSitio.EliminaAreasConOficina(IdArea, lblAreas.Text, Left(Request("id"), 6), Request("idEstudio"))
                        ds = DaoSitio.ConsultarSitioPoridAreayEstudio(Request("idEstudio"), IdArea, Left(Request("id"), 6), "")
                        If ds.Tables(0).Rows.Count > 0 Then

                            For Each filta As DataRow In ds.Tables(0).Rows
                                DaoSitio.EliminaSitio(filta!idSitio)

                            Next

                        End If
                    End If


                End If

            End If

        Next

        CargarAreasEtapa5Elegibles()
        CargarAreasEtapa5Elegidas()
        ConsultarAreasOficinas()
        ValidarPestannaSitios()
        Dim dao1 As SiteMapDao = New SiteMapDao()
        dao1.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070101")
        validarEstados()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
        lblExito.Visible = True
    End Sub

    ''' <summary>
    ''' Same removal as btndesSelUno, applied to every chosen area without reading ChkDeseleccion.
    ''' Afterwards BorrarSitiosNoDebilidad runs for the whole study before the grids are rebound.
    ''' </summary>
    Protected Sub btndesSelTodos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndesSelTodos.Click

        Dim seleccion As CheckBox
        Dim DaoSitio As New DaoSitio
        Dim DaoEstudioArea As New DaoEstudioArea

        Dim dsSitios As New DsSitio
        Dim ds As DataSet
        Dim i As Integer = 0
        Dim lblAreas As Label
        Dim lblOficinas As Label
        For Each fila As GridViewRow In gvListaAreasOrganizacionales.Rows

            If fila.RowType = DataControlRowType.DataRow Then
                seleccion = CType(fila.FindControl("ChkDeseleccion"), CheckBox)
                lblAreas = CType(fila.FindControl("lblEstudioArea"), Label)
                lblOficinas = CType(fila.FindControl("lblTieneoficinaPrueba"), Label)
                Dim IdArea As Integer = fila.Cells(1).Text
                If lblOficinas.Text = "0" Then
                    ds = DaoSitio.ConsultarSitioPoridAreayEstudio(Request("idEstudio"), IdArea, Left(Request("id"), 6), "")
                    If ds.Tables(0).Rows.Count > 0 Then
                        For Each filta As DataRow In ds.Tables(0).Rows
                            DaoSitio.EliminaSitio(filta!idSitio)
                        Next

                    End If


                ElseIf lblOficinas.Text <> "0" Then
                    DaoSitio.EliminaAreasConOficina(IdArea, lblAreas.Text, Left(Request("id"), 6), Request("idEstudio"))
                    ds = DaoSitio.ConsultarSitioPoridAreayEstudio(Request("idEstudio"), IdArea, Left(Request("id"), 6), "")
                    If ds.Tables(0).Rows.Count > 0 Then

                        For Each filta As DataRow In ds.Tables(0).Rows
                            DaoSitio.EliminaSitio(filta!idSitio)

                        Next

                    End If

                End If

            End If

        Next

        DaoSitio.BorrarSitiosNoDebilidad(Request("idEstudio"))
        CargarAreasEtapa5Elegibles()
        CargarAreasEtapa5Elegidas()
        ConsultarAreasOficinas()
        ValidarPestannaSitios()
        Dim dao1 As SiteMapDao = New SiteMapDao()
        dao1.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070101")
        validarEstados()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
        lblExito.Visible = True

    End Sub

    ''' <summary>
    ''' Makes the stored weak-site selections match the checkboxes. A checked row with
    ''' lblIdSitioCheck "0" is added, an unchecked row with a non-"0" value is removed, and
    ''' unchanged rows cause no calls. Only the weak-site and checklist grids are rebound, so
    ''' validarEstados sees the area grids as they were.
    ''' </summary>
    Protected Sub btnAgregarSitiosE6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarSitiosE6.Click

        Dim Areas As New audDaoAreasE6yE7
        Dim seleccion As CheckBox
        Dim i As Integer = 0

        Dim lblSitiocheck As Label
        Dim lblSitioSeleccionado As Label
        For Each fila As GridViewRow In gvSitioDebil.Rows

            If fila.RowType = DataControlRowType.DataRow Then
                seleccion = CType(fila.FindControl("ChkSeleccion"), CheckBox)
                lblSitioSeleccionado = CType(fila.FindControl("lblIdSitioSeleccionado"), Label)
                lblSitiocheck = CType(fila.FindControl("lblIdSitioCheck"), Label)

                If seleccion.Checked And lblSitiocheck.Text = "0" Then

                    Areas.AgregaSitioDebilSeleccionado(lblSitioSeleccionado.Text)
                ElseIf Not seleccion.Checked And lblSitiocheck.Text <> "0" Then

                    Areas.EliminaSitioDebilSeleccionado(lblSitioSeleccionado.Text)
                End If
            End If

        Next
        CargarAreasEtapa6()
        ConsultarAreasOficinas()

        ValidarPestannaSitios()
        validarEstados()
    End Sub

    ''' <summary>
    ''' Pre-checks ChkSeleccion for data rows whose lblIdSitioCheck is not "0". btnAgregarSitiosE6
    ''' relies on this starting state to detect what the user changed.
    ''' </summary>
    Protected Sub gvSitioDebil_RowDataBound(
                                                                ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvSitioDebil.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim chk As CheckBox = e.Row.FindControl("ChkSeleccion")
            Dim lbl As Label = e.Row.FindControl("lblIdSitioCheck")

            If lbl.Text <> "0" Then
                chk.Checked = True

            End If
        End If
    End Sub

End Class
