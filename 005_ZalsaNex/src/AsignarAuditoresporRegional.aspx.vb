Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' ASP.NET page where a user marks which auditors belong to each regional of a study. On first load
''' it reads the company and study ids from the request and shows the study and company names. It
''' builds the menu and breadcrumb, checks permissions and fills the regional dropdown with a status
''' suffix per regional. It then binds the auditor grid for the selected regional and runs the
''' missing-auditor insert. Changing the dropdown rebinds the grid. The add button compares each
''' grid row's checkbox with its stored selection id, inserts or deletes assignments, grants or
''' removes study permissions, and reloads the dropdown and grid while keeping the chosen regional.
''' Most methods read idEstudio, idEmpresa and id straight from Request, so these must be present
''' and numeric where CInt is applied.
''' </summary>
Public Class AsignarAuditoresporRegional
    Inherits BasePage

    ''' <summary>
    ''' lblIdEmpresa and lblIdEstudio hold the request ids on first load and keep them in view
    ''' state; Request's indexer matches keys case-insensitively, so "IdEmpresa" and "idEmpresa"
    ''' read the same value.
    ''' </summary>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdZona As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNomEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblAsignarAuditoresaRegionales As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblRegionalesSinterminar As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Holds the dropdown's selected value while btnAgregar_Click rebuilds the list, because
    ''' rebinding resets the selection.
    ''' </summary>
    Protected WithEvents lblRegionalSelected As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblSeleccioneRegional As Global.System.Web.UI.WebControls.Label
    Protected WithEvents drpRegionales As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvListaAuditoresRegionales As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents lblNoAuditoresRegionales As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnAgregar As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button

    Dim seleccionTodo As Boolean
    ''' <summary>
    ''' Incremented by CargarRegionalesdeEstudio for each regional that has no selected auditors; a
    ''' new page instance serves each request, so the count starts at zero every time.
    ''' </summary>
    Dim RegionalesSinterminar As Integer = 0

    ''' <summary>
    ''' Carga de la página
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All loading happens only on the first request; postbacks rely on the dropdown and grid
        ' state kept in view state.
        If Not IsPostBack Then
            ' If the parameter is absent, the label keeps its markup text, and the CInt calls
            ' below need that text to be numeric.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
            End If
            'Obtener los nombres del estudio y empresa.
            Me.ObtenerNombresDeEstudioYEmpresa(CInt(Me.lblIdEstudio.Text))

            Dim RutaEtapa As String
            ' The query suffix carries the same company, user and study ids on to the menu links.
            CType(Master, EncabezadoAudap).CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))

            ' The first six characters of id choose the breadcrumb path: "040406" gives the first
            ' path, and any other value, including a missing id, gives the second.
            If Left(Request("id"), 6) = "040406" Then
                RutaEtapa = "0404060107"
            Else
                RutaEtapa = "0404070107"
            End If

            CType(Master, EncabezadoAudap).RutaPagina(RutaEtapa, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)
            ' Order matters: the dropdown must be bound before CargarAuditoresporRegional, which
            ' reads its SelectedValue. That method needs at least one regional in the list, or
            ' CInt of the empty selection throws.
            validarPermisos()
            Me.CargarRegionalesdeEstudio()
            Me.CargarAuditoresporRegional()

            ' Runs after the grid is already bound, so this first rendering does not include
            ' anything it writes.
            Me.InsertarAuditoresFaltantes()

        End If

    End Sub
    ''' <summary>
    ''' Sends users with no profile in the company to the no-permission page. It disables the add
    ''' button for some profiles, or when the stage matching the id prefix is closed.
    ''' </summary>
    Sub validarPermisos()
        Dim daoEtapa6 As New audDaoCierreEtapas
        Dim ds_estado As Data.DataSet = daoEtapa6.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        Dim daoUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As Data.DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect with the default endResponse ends the request here, so the Rows(0)
        ' reads below are not reached for an empty result.
        If dsPerfil.Tables(0).Rows.Count = 0 Then
            Me.Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' And binds tighter than Or and neither short-circuits, so the test is: profile is company
        ' manager, team leader or 17, or prefix 040406 with EstadoE6 "T", or prefix 040407 with
        ' EstadoE7 "T". For example, an id starting "040407" with EstadoE7 "T" disables the button
        ' for any profile.
        If dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0)("idPerfil") = 17 Or Left(Request("id"), 6) = "040406" And ds_estado.Tables(0).Rows(0)("EstadoE6") = "T" Or Left(Request("id"), 6) = "040407" And ds_estado.Tables(0).Rows(0)("EstadoE7") = "T" Then
            btnAgregar.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Obtener los nombres del estudio y la empresa.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        'Sirve para obtener los nombres del estudio y empresa.
        Dim dsEstudios As DsEstudio
        ' The stage-one service comes from the service locator; the study query must return at
        ' least one TblEstudio row, since row 0 is read unconditionally.
        Dim gestorEstudios As ISistemaGestionRiesgosEtapaUno
        gestorEstudios = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudios = gestorEstudios.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = dsEstudios.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dsEstudios.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Called on first load and again after every save in btnAgregar_Click, always with the study
    ''' id from the request.
    ''' </summary>
    Sub InsertarAuditoresFaltantes()
        Dim objDaoAuditor As New audDaoAuditorRegional
        objDaoAuditor.InsertarAuditoresFaltantes(CInt(Request("idEstudio")))
    End Sub
    ''' <summary>
    ''' The regionals are filtered by study and by the six-character id prefix. For each one, the
    ''' selected auditors are queried and a localized suffix is appended to nombreZona only in the
    ''' in-memory table. For example, a regional "Norte" with two selected auditors shows as "Norte
    ''' - " followed by the lblTerminadoM text.
    ''' </summary>
    Sub CargarRegionalesdeEstudio()
        Dim objDaoRegionales As New audDaoRegionales
        Dim objDaoAuditor As New audDaoAuditorRegional
        Dim RegionalesEstudio As DataSet = objDaoRegionales.ConsultarRegionalesdelEstudio(CInt(Request("idEstudio")), Left(Request("id"), 6))
        Dim AuditoresRegionales As DataSet
        For Each rw As DataRow In RegionalesEstudio.Tables(0).Rows
            AuditoresRegionales = objDaoAuditor.ConsultarAuditoresSeleccionadosporRegional(CInt(rw("idEstudioRegional")), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "")
            If AuditoresRegionales.Tables(0).Rows.Count > 0 Then
                ' String.Format with a single argument returns the resource text unchanged unless
                ' the text contains braces.
                rw("nombreZona") = rw("nombreZona") & " - " & String.Format(CStr(GetGlobalResourceObject("idioma", "lblTerminadoM")))
            Else
                rw("nombreZona") = rw("nombreZona") & " - " & String.Format(CStr(GetGlobalResourceObject("idioma", "lblenEstudio")))
                RegionalesSinterminar = RegionalesSinterminar + 1
            End If
        Next
        ' Rebinding replaces all items and resets the selection to the first item, which is why
        ' btnAgregar_Click saves and restores the selected value around this call.
        Me.drpRegionales.DataSource = RegionalesEstudio.Tables(0)
        Me.drpRegionales.DataValueField = "idEstudioRegional"
        Me.drpRegionales.DataTextField = "nombreZona"
        Me.drpRegionales.DataBind()
    End Sub
    ''' <summary>
    ''' Binds the grid to the auditors of the regional currently selected. With no rows, the grid is
    ''' hidden and a localized message is shown instead.
    ''' </summary>
    Sub CargarAuditoresporRegional()
        Dim objDaoAuditor As New audDaoAuditorRegional
        Dim AuditoresEstudioporRegional As DataSet = objDaoAuditor.ConsultarAuditoresRegionalesdelEstudioporRegional(CInt(drpRegionales.SelectedValue), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "")
        If AuditoresEstudioporRegional.Tables(0).Rows.Count > 0 Then
            gvListaAuditoresRegionales.DataSource = AuditoresEstudioporRegional.Tables(0)
            gvListaAuditoresRegionales.DataBind()
            gvListaAuditoresRegionales.Visible = True
            lblNoAuditoresRegionales.Visible = False
        Else
            ' Binding Nothing clears rows left in view state from the previously shown regional
            ' before the grid is hidden.
            gvListaAuditoresRegionales.DataSource = Nothing
            gvListaAuditoresRegionales.DataBind()
            gvListaAuditoresRegionales.Visible = False
            lblNoAuditoresRegionales.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "NoAuditorRegional")))
            lblNoAuditoresRegionales.Visible = True
        End If
        ' The duplicate cleanup runs after the grid has been filled, so the grid shows the data
        ' read before it.
        objDaoAuditor.BOrrarAuditoresDuplicados()
    End Sub

    ''' <summary>
    ''' Rebinding for the new regional discards any checkbox changes not yet saved for the previous
    ''' one.
    ''' </summary>
    Protected Sub drpRegionales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpRegionales.SelectedIndexChanged
        Me.CargarAuditoresporRegional()
    End Sub

    ''' <summary>
    ''' Works in two passes. The first pass copies into a typed table only the grid rows that are
    ''' checked or already stored (label not "0"). The second pass inserts newly checked auditors
    ''' and deletes stored ones that were unchecked, adjusting permissions for each.
    ''' </summary>
    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        'guarda en base de datos la seleccion de auditores
        Dim objDaoAuditor As New audDaoAuditorRegional
        Dim dtsAuditoresRegionales As New DsAuditorRegional
        Dim fila As Integer = 0
        'recorre las filas del grid y selecciona o deselecciona los auditores regionales
        'guarda en la tabla la fila del grid si el checkbox esta seleccionado
        For Each row As GridViewRow In gvListaAuditoresRegionales.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim chkSeleccionado As CheckBox = DirectCast(row.FindControl("ChkSeleccionarAuditor"), CheckBox)
                Dim lblAuditorSeleccionado As Label = DirectCast(row.FindControl("lblAuditorSeleccionado"), Label)

                ' Rows that are unchecked and were never stored are skipped, so they cause no
                ' database call.
                If chkSeleccionado.Checked = True Or lblAuditorSeleccionado.Text <> "0" Then
                    ' An empty row is appended and then filled through index fila, which counts
                    ' only qualifying rows. For example, if grid rows 0 and 2 qualify, they become
                    ' table rows 0 and 1.
                    dtsAuditoresRegionales.TblAuditorRegional.AddTblAuditorRegionalRow(dtsAuditoresRegionales.TblAuditorRegional.NewTblAuditorRegionalRow)
                    If lblAuditorSeleccionado.Text <> "0" Then
                        dtsAuditoresRegionales.TblAuditorRegional(fila).seleccionado = CInt(lblAuditorSeleccionado.Text)
                    Else
                        dtsAuditoresRegionales.TblAuditorRegional(fila).seleccionado = 0
                    End If
                    ' Cell 1 must render the numeric user id, so the column order in the grid
                    ' markup matters; CInt throws on any other text.
                    Dim idUsuario As String = row.Cells(1).Text
                    dtsAuditoresRegionales.TblAuditorRegional(fila).idUsuario = CInt(idUsuario)
                    ' Every collected row is tied to the regional selected in the dropdown at the
                    ' time of the click.
                    dtsAuditoresRegionales.TblAuditorRegional(fila).idEstudioRegional = CInt(drpRegionales.SelectedValue)
                    dtsAuditoresRegionales.TblAuditorRegional(fila).seleccion = chkSeleccionado.Checked
                    fila += 1
                End If
            End If
        Next


        Try
            Dim j As Integer = 0
            For Each row As DsAuditorRegional.TblAuditorRegionalRow In dtsAuditoresRegionales.TblAuditorRegional.Rows
                'Se pregunta si el auditor no existe (seleccionado=0), se agrefa a la tabla.
                If row.seleccionado = 0 Then
                    If row.seleccion Then
                        Dim salida As Integer = objDaoAuditor.AgregaAuditorSeleccionado(row)
                        ' Permissions are granted right after each insert, so the permission query
                        ' sees the new assignment.
                        Me.AsignarPermisosUsuarios(CInt(row("idUsuario")), CInt(Request("idEstudio")))
                    End If
                Else
                    'Se pregunta si el auditor a sido deseleccionado. Se borra de la tabla
                    If row.seleccion = False Then
                        objDaoAuditor.EliminarAuditorSeleccionado(row, CInt(Request("idEstudio")))
                        ' Permissions are revoked after the delete, so DesAsignarPermisosUsuarios
                        ' reads its lists with this assignment already gone.
                        DesAsignarPermisosUsuarios(CInt(row.Item("idUsuario")), CInt(Request("idEstudio")))
                    End If
                End If
            Next
            ' The grid is refreshed while the dropdown still holds the old selection. The value is
            ' then saved, the list is rebuilt with new suffixes, and the saved value is restored.
            CargarAuditoresporRegional()
            lblRegionalSelected.Text = drpRegionales.SelectedValue
            CargarRegionalesdeEstudio()
            drpRegionales.SelectedValue = lblRegionalSelected.Text
            InsertarAuditoresFaltantes()
            Dim objDaoAuditor2 As New audDaoAuditorRegional
            objDaoAuditor2.BOrrarAuditoresDuplicados()

        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the user's profile rows with an empty study filter and acts only when there is at
    ''' least one row and the first row's profile is neither "16" nor "18". With one row, a row with
    ''' a null study is updated to this study, and a row with a study leads to adding a row with the
    ''' user's company profile. With several rows, a row is added when none exists for this study.
    ''' </summary>
    Sub AsignarPermisosUsuarios(ByVal idUsuario As Integer, ByVal idEstudio As Integer)
        'validamos los permisos del auditor, y todos sus perfiles.
        Dim objDaoAuditor As New audDaoAuditorRegional
        Dim dtsExistenciaAuditorRegional As DataSet = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, "")

        ' AndAlso protects the Rows(0) access. The inner And evaluates both comparisons, and only
        ' the first row's profile is tested even when several rows exist.
        If dtsExistenciaAuditorRegional.Tables(0).Rows.Count > 0 AndAlso (dtsExistenciaAuditorRegional.Tables(0).Rows(0)("idPerfil") <> "16" And dtsExistenciaAuditorRegional.Tables(0).Rows(0)("idPerfil") <> "18") Then
            'verificamos si tiene mas de un perfil el tecnico auditor usuario. verificamos su existencia con
            Dim dtsExistenciaAuditorRegional_2 As Data.DataSet
            'si existe mas de un perfil asignado en el usuario
            If dtsExistenciaAuditorRegional.Tables(0).Rows.Count = 1 Then

                'si es nulo el estudio.
                If dtsExistenciaAuditorRegional.Tables(0).Rows(0)("idEstudio") Is System.DBNull.Value Then
                    '--si existe un perfil asignado al usuario con estudio nulo 
                    dtsExistenciaAuditorRegional_2 = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, Request("idEstudio"))
                    ' The caller passes the same study id as the request, so the string and
                    ' integer forms refer to the same study.
                    If dtsExistenciaAuditorRegional_2.Tables(0).Rows.Count = 0 Then
                        '--cuando no exista el auditor regional asignado a un estudio
                        objDaoAuditor.ActualizapermisosUsuarioEstudio(CInt(Request("idEstudio")), idUsuario)
                    End If
                Else
                    'si existe estudio. obtenemos la informacionde usario.
                    Dim objusuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
                    Dim dtsPerfilUsuarioTecnico As Data.DataSet = objusuario.PerfilUsuario(idUsuario, CInt(Request("idEmpresa")), 0)
                    dtsExistenciaAuditorRegional_2 = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, Request("idEstudio"))
                    '--regionales sin auditor regional
                    If dtsExistenciaAuditorRegional_2.Tables(0).Rows.Count = 0 Then
                        ' The profile id comes from the first row of the user's company profile
                        ' query, which must return at least one row.
                        objDaoAuditor.AgregaPermisosEnUsuarioEstudio(idUsuario, CInt(Request("idEmpresa")), dtsPerfilUsuarioTecnico.Tables(0).Rows(0).Item("idPerfil"), idEstudio)
                    End If
                End If
            ElseIf dtsExistenciaAuditorRegional.Tables(0).Rows.Count > 1 Then

                ' Repeats the study-specific check so that a second row for this study is never
                ' added.
                dtsExistenciaAuditorRegional_2 = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, Request("idEstudio"))
                If dtsExistenciaAuditorRegional_2.Tables(0).Rows.Count = 0 Then
                    Dim objusuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
                    Dim dtsPerfilUsuarioTecnico As Data.DataSet = objusuario.PerfilUsuario(idUsuario, CInt(Request("idEmpresa")), 0)
                    objDaoAuditor.AgregaPermisosEnUsuarioEstudio(idUsuario, CInt(Request("idEmpresa")), dtsPerfilUsuarioTecnico.Tables(0).Rows(0).Item("idPerfil"), idEstudio)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the grant logic for removal: it only acts when the first profile row is neither "16"
    ''' nor "18". For a single profile row, permissions are removed only if the consolidated list
    ''' for this study and user is empty and exactly one row exists for this study. For several
    ''' rows, the same two conditions lead to the delete call.
    ''' </summary>
    Sub DesAsignarPermisosUsuarios(ByVal idUsuario As Integer, ByVal idEstudio As Integer)
        'validamos los permisos del auditor, y todos sus perfiles.
        Dim objDaoAuditor As New audDaoAuditorRegional
        Dim dtsExistenciaAuditorRegional As DataSet = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, "")

        If dtsExistenciaAuditorRegional.Tables(0).Rows.Count > 0 AndAlso (dtsExistenciaAuditorRegional.Tables(0).Rows(0)("idPerfil") <> "16" And dtsExistenciaAuditorRegional.Tables(0).Rows(0)("idPerfil") <> "18") Then
            'verificamos si tiene mas de un perfil el tecnico auditor usuario. verificamos su existencia con
            Dim dtsExistenciaAuditorRegional_2 As Data.DataSet
            'si existe mas de un perfil asignado en el usuario
            If dtsExistenciaAuditorRegional.Tables(0).Rows.Count = 1 Then

                'Consultamos tecnicos auditores asignados en estudios diferentes.
                Dim dtsTecnicoAuditorAsignadosEstudios As Data.DataSet
                ' Read after the caller's delete, so an empty result means nothing for this user
                ' and study remains in this list.
                dtsTecnicoAuditorAsignadosEstudios = objDaoAuditor.ListaAuditoresRegionalesdelEstudioConsolidado(idEstudio, idUsuario)

                '--si existe solo un perfil asignado al usuario
                If dtsTecnicoAuditorAsignadosEstudios.Tables(0).Rows.Count = 0 Then

                    dtsExistenciaAuditorRegional_2 = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)

                    '--regionales sin auditor regional
                    If dtsExistenciaAuditorRegional_2.Tables(0).Rows.Count = 1 Then
                        objDaoAuditor.QuitarpermisosUsuarioEstudio(idEstudio, idUsuario)
                    End If
                End If

            ElseIf dtsExistenciaAuditorRegional.Tables(0).Rows.Count > 1 Then

                ' Exactly one row for this study is required before anything is removed; zero or
                ' several leave permissions untouched.
                dtsExistenciaAuditorRegional_2 = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)

                '--regionales sin auditor regional
                If dtsExistenciaAuditorRegional_2.Tables(0).Rows.Count = 1 Then

                    Dim objusuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
                    Dim dtsPerfilUsuarioTecnico As Data.DataSet = objusuario.PerfilUsuario(idUsuario, CInt(Request("idEmpresa")), 0)


                    Dim dtsTecnicoAuditorAsignadosEstudios As Data.DataSet
                    dtsTecnicoAuditorAsignadosEstudios = objDaoAuditor.ListaAuditoresRegionalesdelEstudioConsolidado(idEstudio, idUsuario)
                    '--regionales sin auditor regional
                    If dtsTecnicoAuditorAsignadosEstudios.Tables(0).Rows.Count = 0 Then
                        dtsExistenciaAuditorRegional_2 = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(idUsuario, idEstudio)

                        If dtsExistenciaAuditorRegional_2.Tables(0).Rows.Count = 1 Then
                            objDaoAuditor.EliminapermisosUsuarioEstudio(idEstudio, idUsuario)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For every auditor of the study, any profile row with a null study is first attached to this
    ''' study. A row with profile 17 is then added only if no row for the study exists. Doing the
    ''' update first lets the second query find the updated row, so no extra row is added for that
    ''' user.
    ''' </summary>
    Sub ValidarAuditoresRegionalesEstudio()
        Dim objDaoAuditor As New audDaoAuditorRegional
        Dim dtsAuditoresRegionales As Data.DataSet = objDaoAuditor.ConsultarAuditoresRegionalesdelEstudio(CInt(Request("idEstudio")))
        Dim dtsExistenciaAuditorRegional As Data.DataSet
        For Each RowAuditores As DataRow In dtsAuditoresRegionales.Tables(0).Rows
            '-Se consulta si el auditor del estudio tiene algun perfil
            dtsExistenciaAuditorRegional = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(RowAuditores("idUsuario"), "")

            If dtsExistenciaAuditorRegional.Tables(0).Rows.Count > 0 Then

                For Each rowAuditorRegional As DataRow In dtsExistenciaAuditorRegional.Tables(0).Rows
                    '--si existe un perfil asignado al usuario con estudio nulo 
                    If rowAuditorRegional("idEstudio") Is System.DBNull.Value Then
                        objDaoAuditor.ActualizapermisosUsuarioEstudio(CInt(Request("idEstudio")), CInt(rowAuditorRegional("idUsuario")))
                    End If
                Next

            End If
            'si no tiene lo agrega

            Dim dtsExistenciaAuditorRegionalEnEstudio As Data.DataSet = objDaoAuditor.ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(CStr(RowAuditores("idUsuario")), Request("idEstudio"))
            If dtsExistenciaAuditorRegionalEnEstudio.Tables(0).Rows.Count = 0 Then
                objDaoAuditor.AgregaPermisosEnUsuarioEstudio(CInt(RowAuditores("idUsuario")), CInt(Request("idEmpresa")), 17, CInt(Request("idEstudio")))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pre-checks the box when the stored selection label is not "0"; it never unchecks, so other
    ''' rows keep the markup default. btnAgregar_Click relies on this same label to tell stored
    ''' auditors from new ones.
    ''' </summary>
    Protected Sub gvListaAuditoresRegionales_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaAuditoresRegionales.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkSeleccionado As CheckBox = DirectCast(e.Row.FindControl("ChkSeleccionarAuditor"), CheckBox)
            Dim lblAuditorSeleccionado As Label = DirectCast(e.Row.FindControl("lblAuditorSeleccionado"), Label)
            If lblAuditorSeleccionado.Text <> "0" Then
                chkSeleccionado.Checked = True
            End If
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Passes the company, study, user and id values through so the report page receives the
        ' same context; Response.Redirect ends the current request.
        Response.Redirect("~/Reportes/audEtapa6/ListarAuditoresRegionalesAsignados.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
