Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Lets a user choose, for one study and stage, which organizational areas become test sites, and
''' shows the sites that result. An area can be a site as a whole, or it can be marked as using
''' offices that are assigned on another page. Page_Load fills three grids from the query string:
''' eligible areas, chosen areas and stored sites. On every request it also checks the user's
''' profile, colors the notes button and recomputes stage completion in validarEstados. The
''' selection buttons insert DsSitio rows or delete sites through DaoSitio, then call
''' RecargaInformacion so the grids, stage states and master menu are rebuilt from the database.
''' Every query uses the idEstudio query value and the first six characters of the id query value,
''' so each request must carry both.
''' </summary>
Public Class SitioPrueba
    Inherits BasePage
    ''' <summary>
    ''' Scratch counter used only by validarEstados to count the sites that match one chosen area;
    ''' it is reset after each area so one area's matches never carry into the next.
    ''' </summary>
    Private ContadorAreasComoSitio As Int32

    ''' <summary>
    ''' The tab value is used both as the MultiView index and to match each tab's position, so tab
    ''' values must be zero-based positions. The clicked tab becomes non-selectable while it is
    ''' active, and every other tab becomes selectable again.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvSeleccionSitiosPrueba.ActiveViewIndex = Integer.Parse(e.Item.Value)
        For i = 0 To MenuPestanas.Items.Count - 1
            ' Tab values 0 to 3 each disable the clicked tab; a value above 3 leaves that tab as
            ' it was.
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
                ' The success and required-selection messages are hidden in the branch for the
                ' tabs that were not clicked, so a message from one view does not stay visible
                ' after switching.
                lblExito.Visible = False
                lblAreaSeleccionObligatorio.Visible = False
            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Tab 0 is selected and given a solid black border only on the first request.
        If Page.IsPostBack = False Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If

        If IsPostBack = False Then
            ' ASP.NET query keys are case-insensitive, so IdEmpresa and idEmpresa read the same
            ' value. The labels keep these ids across postbacks for the report link and the menu
            ' string.
            If IsNothing(Request.Item("IdEmpresa")) = False Then
                Me.lblIdEmpresa.Text = Request.Item("IdEmpresa")
            End If

            If IsNothing(Request.Item("IdEstudio")) = False Then
                Me.lblIdEstudio.Text = Request.Item("IdEstudio")
            End If
            ' The query value is converted implicitly to Integer, so a missing or non-numeric
            ' idEstudio raises an exception here.
            ObtenerNombresDeEstudioYEmpresa(Request.Item("idEstudio"))

            Dim m As EncabezadoAudap = Me.Master
            Dim cad As String
            ' Query string the master page appends to its menu links; for idEmpresa 5, idUsuario 9
            ' and idEstudio 12 it is ?idEmpresa=5&idUsuario=9&idEstudio=12.
            cad = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            m.CargarMenu("0404", 6, cad, lblIdEstudio.Text, lblIdEmpresa.Text)
            m.RutaPagina("0404060101", cad)
            ' ConsultarAreasOficinas runs last, so the enabled state of the second tab reflects
            ' the stored sites after both area grids are bound.
            CargarAreasPruebasCumplimientoElegibles()
            CargarAreasPruebasCumplimiento()
            ConsultarAreasOficinas()

        End If

        ' These run on every request, before any button handler. validarPermisos must come before
        ' ValidarsiExistenToDos: it redirects users who have no profile row for the company, and
        ' ValidarsiExistenToDos reads the first profile row without checking that one exists.
        validarPermisos()
        ValidarsiExistenToDos()
        validarEstados()
    End Sub
    ''' <summary>
    ''' Decides whether every chosen area is covered by at least one site of this stage, then
    ''' updates the stage states and reloads the master menu. Contador counts uncovered areas; it is
    ''' also raised by one when the stage has no sites at all.
    ''' </summary>
    Public Sub validarEstados()
        Dim CDaoSitio = New DaoSitio
        Dim AreasE6yE7 = New audDaoAreasE6yE7
        Dim daoEstados = New audDaoEstadosEtapas
        Dim ds2 As DataSet

        Dim objArea As DataRow
        Dim objSitio As DataRow
        Dim Contador As Integer = 0
        ' Highest finished step for the study and company; it is compared with the id query value
        ' below.
        Dim ResultadoMaximoEtapa = daoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request.Item("idEstudio"), Request.Item("idEmpresa"))
        ' An empty area filter returns every site of the stage. The stage key is the first six
        ' characters of id, for example 040406 for an id of 0404060101.
        Dim dsSitio = CDaoSitio.ConsultarSitio(Request.Item("idEstudio"), _
        Left(Request.Item("id"), 6), "")
        Dim Resultaoareas0y1 = AreasE6yE7.AreasOrganizacionalesPruebasdeCumplimientoElegidas(Request.Item("idEstudio"), "")
        ' With no sites, the second tab is disabled and Contador is already above zero, so the
        ' stage is treated as incomplete.
        If dsSitio.Tables(0).Rows.Count = 0 Then
            Contador = Contador + 1
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
        Else


            For Each objArea In Resultaoareas0y1.Tables(0).Rows
                ' For an area with offices, each office row is compared with every site by area
                ' id, so matches add up per office. Example: area A has offices O1 and O2 and one
                ' site; it reaches 2 and is flagged covered. Area B has no offices and no site; it
                ' stays at 0, so Contador later becomes 1.
                Dim Resultadooficinas = AreasE6yE7.AreasConOficinasPruebas(Request.Item("idEstudio"), Left(Request.Item("id"), 6), objArea.Item("idArea"))

                If Resultadooficinas.Tables(0).Rows.Count > 0 Then


                    For Each objOficina As DataRow In Resultadooficinas.Tables(0).Rows


                        For Each objSitio In dsSitio.Tables(0).Rows
                            If objSitio.Item("idArea") = objOficina.Item("idArea") Then

                                ContadorAreasComoSitio = ContadorAreasComoSitio + 1

                            End If

                        Next


                    Next
                Else

                    For Each objSitio In dsSitio.Tables(0).Rows


                        If objSitio.Item("idArea") = objArea.Item("idArea") Then

                            ContadorAreasComoSitio = ContadorAreasComoSitio + 1
                        End If

                    Next
                End If

                If ContadorAreasComoSitio > 0 Then
                    ' The flag is written only on the in-memory row returned by the DAO; it is
                    ' read by the loop below and is not saved here.
                    objArea.Item("AreaComoSitio") = True
                Else
                    objArea.Item("AreaComoSitio") = False
                End If

                ContadorAreasComoSitio = 0

            Next
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
        End If
        ' When the stage has no sites, the loop above is skipped, so these AreaComoSitio values
        ' are the ones the DAO returned.
        For Each objArea In Resultaoareas0y1.Tables(0).Rows
            If objArea.Item("AreaComoSitio") = False Then
                Contador = Contador + 1
            End If
        Next
        ' With no uncovered area and the stored maximum below the current id, ActualizarEstados
        ' moves from 0404060101 to 0404060102. With uncovered areas it is called with 0404060101
        ' for both codes. If everything is covered but the maximum is not lower, neither branch
        ' runs. Rows(0) requires the maximum query to return a row.
        If Contador = 0 And ResultadoMaximoEtapa.Tables(0).Rows(0).Item("maximo") < Request.Item("id") Then
            Dim cdaosite As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia
            cdaosite.ActualizarEstados(Request.Item("idEmpresa"), Request.Item("idEstudio"), "T", "0404060101", "0404060102")
            Dim m As EncabezadoAudap = Me.Master
            Dim cad As String
            cad = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            m.CargarMenu("0404", 8, cad, Request.Item("idEstudio"), Request.Item("idEmpresa"))
        ElseIf Contador > 0 Then
            Dim cdaosite As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia
            cdaosite.ActualizarEstados(Request.Item("idEmpresa"), Request.Item("idEstudio"), "T", "0404060101", "0404060101")
            Dim m As EncabezadoAudap = Me.Master
            Dim cad As String
            cad = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            m.CargarMenu("0404", 8, cad, Request.Item("idEstudio"), Request.Item("idEmpresa"))

        End If
    End Sub
    ''' <summary>
    ''' Turns off the editing buttons for read-only profiles or a closed stage. It reads the stage
    ''' closing state and the user's profile for the company in the query string.
    ''' </summary>
    Public Sub validarPermisos()
        Dim dao = New audDaoCierreEtapas
        Dim ds2 = dao.ConsultarEstadoEtapa(Me.Request.Item("idEstudio"))
        Dim CDaoUsuario = New DaoUsuario(), dsUsuario As DataSet
        dsUsuario = CDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Me.Request.Item("idEmpresa"), 0)

        If (dsUsuario.Tables(0).Rows.Count = 0) Then
            ' Response.Redirect ends the response by default, so the Rows(0) reads below are never
            ' reached for a user without a profile.
            Response.Redirect("~/Public/SinPermisos.aspx")

        End If

        ' Or evaluates all four operands, so ds2 must have a row even for the listed profiles.
        ' Editing is blocked for Gestor_de_empresa, Lider_del_equipo, profile 17, or any user once
        ' EstadoE6 is T; the report and notes buttons are not affected.
        If dsUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
            Or dsUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
            Or dsUsuario.Tables(0).Rows(0).Item("idPerfil") = 17 _
            Or ds2.Tables(0).Rows(0).Item("EstadoE6") = "T" Then

            btnAgregar.Enabled = False
            btndesSelUno.Enabled = False
            btndesSelTodos.Enabled = False

            btnSelUno.Enabled = False
            btnSelTodos.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colors the notes button red when any visible note is pending and green otherwise. Consultor
    ''' and profile 17 see only the notes filtered by their own user id; other profiles see the
    ''' supervisor notes for the study, company and id.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim notasbtnTodos As Boolean = False
        Dim audDaotodosnotas As New audDaoNotasauditor
        Dim ds As DataSet
        Dim dsinformacionusuario As DataSet
        Dim dao As New DaoUsuario()

        dsinformacionusuario = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request.Item("idEmpresa"), 0)
        If dsinformacionusuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsinformacionusuario.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            ds = audDaotodosnotas.ConsultarnotasAuditor(Request.Item("idEstudio"), Request.Item("idEmpresa"), Request.Item("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            ds = audDaotodosnotas.ConsultarnotasSupervisor(Request.Item("idEstudio"), Request.Item("idEmpresa"), Request.Item("id"), 0)
        End If


        For Each objfila As DataRow In ds.Tables(0).Rows()
            ' Estado is trimmed so a padded "P " still counts as pending; one pending note is
            ' enough, so the loop stops there.
            If Trim(objfila.Item("estado")) = "P" Then
                notasbtnTodos = True
                Exit For

            End If
        Next
        If notasbtnTodos = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub
    ''' <summary>
    ''' Binds the areas that may still be chosen and hides the grid when there are none, which
    ''' leaves nothing for btnSelUno or btnSelTodos to process.
    ''' </summary>
    Public Sub CargarAreasPruebasCumplimientoElegibles()
        Dim objDaoAreasE6yE7 = New audDaoAreasE6yE7
        Dim AreasElegiblesOrganizacionales As DataSet


        AreasElegiblesOrganizacionales = objDaoAreasE6yE7.AreasOrganizacionalesPruebasdeCumplimientoElegibles(Request.Item("idEstudio"), "")


        If AreasElegiblesOrganizacionales.Tables(0).Rows.Count > 0 Then

            gvListaAreaElegibles.DataSource = AreasElegiblesOrganizacionales.Tables(0)

            gvListaAreaElegibles.DataBind()
            gvListaAreaElegibles.Visible = True
        ElseIf AreasElegiblesOrganizacionales.Tables(0).Rows.Count = 0 Then
            gvListaAreaElegibles.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Before binding, marks each chosen area in oficinaSeleccionPruebas: the area id when it has
    ''' offices in this stage, or 0 when it has none. A 0 value means the area itself is the site;
    ''' any other value means offices must be assigned. It also raises the missing-offices warning
    ''' when any area with offices has no site yet.
    ''' </summary>
    Public Sub CargarAreasPruebasCumplimiento()
        Dim objDaoAreasE6yE7 = New audDaoAreasE6yE7
        Dim objDaoSitio = New DaoSitio
        Dim AreasSeleccionadasOrganizacionales As DataSet
        Dim Areasconofi As DataSet
        Dim dssitio As DataSet
        Dim contador = 0


        AreasSeleccionadasOrganizacionales = objDaoAreasE6yE7.AreasOrganizacionalesPruebasdeCumplimientoElegidas(Request.Item("idEstudio"), "")
        For Each ObjDR As DataRow In AreasSeleccionadasOrganizacionales.Tables(0).Rows
            Areasconofi = objDaoAreasE6yE7.AreasConOficinasPruebas(Request.Item("idEstudio"), Left(Request.Item("id"), 6), ObjDR.Item("idArea"))
            ' Example: area 7 has offices, so it is marked 7; if no site exists for area 7 in this
            ' stage, contador becomes 1 and the warning label is shown.
            If Areasconofi.Tables(0).Rows.Count > 0 Then
                'definir un pedaso que tiene oficinas
                ObjDR.Item("oficinaSeleccionPruebas") = ObjDR.Item("idArea")
                dssitio = objDaoSitio.ConsultarSitio(Request.Item("idEstudio"), Left(Request.Item("id"), 6), ObjDR.Item("idArea"))

                If dssitio.Tables(0).Rows.Count = 0 Then
                    contador = contador + 1

                End If

            Else
                'SI NO TIENE OFICINAS NO PUEDE SER SITIO
                ObjDR.Item("oficinaSeleccionPruebas") = 0
            End If
        Next
        If contador > 0 Then
            lblFaltaAsignarOficinas.Text = String.Format(GetGlobalResourceObject("idioma", "FaltaAsignarOficinasSitios"))
            lblFaltaAsignarOficinas.Visible = True
        Else
            lblFaltaAsignarOficinas.Text = ""
            lblFaltaAsignarOficinas.Visible = False
        End If
        ' When called from a button handler, this runs after validarPermisos, so the Enabled value
        ' set here is the one that is rendered.
        If AreasSeleccionadasOrganizacionales.Tables(0).Rows.Count > 0 Then

            gvListaAreasOrganizacionales.DataSource = AreasSeleccionadasOrganizacionales.Tables(0)

            gvListaAreasOrganizacionales.DataBind()
            gvListaAreasOrganizacionales.Visible = True
            btnAgregar.Enabled = True
        ElseIf AreasSeleccionadasOrganizacionales.Tables(0).Rows.Count = 0 Then
            gvListaAreasOrganizacionales.Visible = False
            btnAgregar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs one site query per data row. Rows whose marker is not "0" get a checked box and a
    ''' visible assign link. The link reads ModificarOficina once a site exists; otherwise it reads
    ''' AsignaOficina, the second cell turns red and the warning is shown. Areas marked "0" hide the
    ''' link because the area itself is the site.
    ''' </summary>
    Protected Sub gvListaAreasOrganizacionales_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaAreasOrganizacionales.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chk As System.Web.UI.WebControls.CheckBox
            Dim objDaoSitio = New DaoSitio
            chk = DirectCast(e.Row.FindControl("ChkSeleccionarOficinas"), CheckBox)
            Dim lblsioTieneofici As Label = DirectCast(e.Row.FindControl("lblTieneoficinaPrueba"), Label)

            Dim lblidarea As Label = DirectCast(e.Row.FindControl("lblIdArea"), Label)
            Dim dssitioTemporal = objDaoSitio.ConsultarSitio(Request.Item("idEstudio"), Left(Request.Item("id"), 6), lblidarea.Text)
            If lblsioTieneofici.Text <> "0" Then
                chk.Checked = True
                If dssitioTemporal.Tables(0).Rows.Count > 0 Then
                    Dim lmkasignar As LinkButton = DirectCast(e.Row.FindControl("lnkAsignar"), LinkButton)
                    lmkasignar.Text = String.Format(GetGlobalResourceObject("idioma", "ModificarOficina"))
                ElseIf dssitioTemporal.Tables(0).Rows.Count = 0 Then
                    Dim lmkasignar As LinkButton = DirectCast(e.Row.FindControl("lnkAsignar"), LinkButton)
                    lmkasignar.Text = String.Format(GetGlobalResourceObject("idioma", "AsignaOficina"))
                    e.Row.Cells(1).ForeColor = Drawing.Color.Red
                    lblFaltaAsignarOficinas.Text = String.Format(GetGlobalResourceObject("idioma", "FaltaAsignarOficinasSitios"))
                    lblFaltaAsignarOficinas.Visible = True
                End If
                DirectCast(e.Row.FindControl("lnkAsignar"), LinkButton).Visible = True
            Else
                DirectCast(e.Row.FindControl("lnkAsignar"), LinkButton).Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Binds every site of the stage. The report button and the second tab are enabled only when at
    ''' least one site exists.
    ''' </summary>
    Private Sub ConsultarAreasOficinas()
        Dim objDaoSitio = New DaoSitio
        Dim dssitio As DataSet
        dssitio = objDaoSitio.ConsultarSitio(Request.Item("idEstudio"), Left(Request.Item("id"), 6), "")
        If dssitio.Tables(0).Rows.Count > 0 Then
            gvAreasYOficinasPruebas.DataSource = dssitio.Tables(0)
            gvAreasYOficinasPruebas.DataBind()
            gvAreasYOficinasPruebas.Visible = True
            btnReporte.Enabled = True
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = True
        Else
            gvAreasYOficinasPruebas.Visible = False
            btnReporte.Enabled = False
            MenuPestanas.Items(1).Enabled = False
        End If
    End Sub
    Private Sub gvAreasYOficinasMonitoreo_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvAreasYOficinasPruebas.RowCommand
    End Sub

    ''' <summary>
    ''' The grid is not kept bound across postbacks, so a page change queries the sites again and
    ''' rebinds at the new index.
    ''' </summary>
    Protected Sub gvAreasYOficinasPruebas_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles gvAreasYOficinasPruebas.PageIndexChanging
        Dim objDaoSitio = New DaoSitio
        Dim dssitio As DataSet

        dssitio = objDaoSitio.ConsultarSitio(Request.Item("idEstudio"), Left(Request.Item("id"), 6), "")
        gvAreasYOficinasPruebas.PageIndex = e.NewPageIndex
        gvAreasYOficinasPruebas.DataSource = dssitio.Tables(0)
        gvAreasYOficinasPruebas.DataBind()
    End Sub
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Company and study come from the labels filled on the first request, and the user and
        ' stage are passed straight through from the query string.
        Response.Redirect("~/Reportes/audEtapa6/SitioPruebaSeleccionado.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

    End Sub
    ''' <summary>
    ''' Needs the service to return at least one TblEstudio row; both names are taken from that
    ''' first row.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dataEstudio As DsEstudio
        dataEstudio = servicioEtapaUno.CargarEstudio(idEstudio)

        Me.lblNombreEstudio.Text = dataEstudio.TblEstudio.Item(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dataEstudio.TblEstudio.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Compares each checkbox in the chosen-areas grid with the marker for that row. Checked with
    ''' marker 0: AgregaAreasConOficina switches the area to offices and deletes its area-level
    ''' sites. Unchecked with a non-zero marker: the reverse, EliminaAreasConOficina, plus deleting
    ''' its sites. A checked box with a non-zero marker changes nothing. Every unchecked row then
    ''' gets an area-level site queued if none remains.
    ''' </summary>
    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim objDsSitio = New DsSitio()
        Dim CDaoSitio = New DaoSitio
        Dim chk As System.Web.UI.WebControls.CheckBox
        Dim CDaoEstudioArea = New DaoEstudioArea
        Dim idEstudioArea As DsEstudioArea
        Dim ds2 As DataSet
        Dim contador As Integer = 0
        Dim IdArea As Integer

        Dim lblEstudioArea As Label
        Dim lblSitioTieneOficinas As Label
        For Each objRow As GridViewRow In gvListaAreasOrganizacionales.Rows
            If objRow.RowType = DataControlRowType.DataRow Then
                chk = DirectCast(objRow.FindControl("ChkSeleccionarOficinas"), CheckBox)
                lblSitioTieneOficinas = DirectCast(objRow.FindControl("lblTieneoficinaPrueba"), Label)
                lblEstudioArea = DirectCast(objRow.FindControl("lblEstudioArea"), Label)
                ' The area id is read from the text of the second cell and converted implicitly,
                ' so that column must hold a plain number.
                IdArea = objRow.Cells(1).Text
                If chk.Checked = True Then
                    If lblSitioTieneOficinas.Text = "0" Then
                        CDaoSitio.AgregaAreasConOficina(IdArea, lblEstudioArea.Text, Left(Request.Item("id"), 6), Request.Item("idEstudio"))
                        ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                        If ds2.Tables(0).Rows.Count > 0 Then
                            For Each Objsitio As DataRow In ds2.Tables(0).Rows
                                CDaoSitio.EliminaSitio(Objsitio.Item("idSitio"))
                            Next


                        End If
                    End If
                ElseIf chk.Checked = False Then
                    If lblSitioTieneOficinas.Text <> "0" Then
                        CDaoSitio.EliminaAreasConOficina(IdArea, lblEstudioArea.Text, Left(Request.Item("id"), 6), Request.Item("idEstudio"))
                        ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                        If ds2.Tables(0).Rows.Count > 0 Then
                            For Each Objsitio As DataRow In ds2.Tables(0).Rows
                                CDaoSitio.EliminaSitio(Objsitio.Item("idSitio"))
                            Next


                        End If
                    End If
                    ' Example: unchecked area 7 had offices. Its sites were just deleted, so this
                    ' query finds none, and a site for area 7 with office 0 and zone 0 is queued.
                    ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                    Dim dsEstudioArea1 As DsEstudioArea = CDaoEstudioArea.ConsultarAreasPorIdEstudio(Request.Item("idEstudio"), CStr(IdArea))
                    If ds2.Tables(0).Rows.Count = 0 Then
                        ' Rows are only appended, so Item(contador) is always the row just added;
                        ' contador is then advanced to the next index.
                        objDsSitio.tblSitio.AddtblSitioRow(objDsSitio.tblSitio.NewtblSitioRow)
                        objDsSitio.tblSitio.Item(contador).idArea = IdArea
                        objDsSitio.tblSitio.Item(contador).idEstudio = Request.Item("idEstudio")
                        ' ConsultarAreasPorIdEstudio must return a row for this area, or indexing
                        ' TblEstudioArea(0) fails.
                        objDsSitio.tblSitio.Item(contador).idEstudioArea = dsEstudioArea1.TblEstudioArea(0).idEstudioArea
                        objDsSitio.tblSitio.Item(contador).idOficina = 0
                        objDsSitio.tblSitio.Item(contador).idZona = 0
                        objDsSitio.tblSitio.Item(contador).idEtapa = Left(Request.Item("id"), 6)
                        contador = contador + 1
                    End If
                End If
            End If

        Next
        ' Only the inserts and the refresh are inside Try; the deletions above have already run
        ' when an insert throws.
        Try

            For Each drvTemp As DsSitio.tblSitioRow In objDsSitio.tblSitio.Rows
                CDaoSitio.AgregaSitio(drvTemp)

            Next

            CargarAreasPruebasCumplimientoElegibles()
            CargarAreasPruebasCumplimiento()
            ConsultarAreasOficinas()
            Dim cdaosite As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
            ' After the inserts, the states are updated from 0404050802 to 0404060101 before
            ' validarEstados recomputes whether the stage is complete.
            cdaosite.ActualizarEstados(Request.Item("idEmpresa"), Request.Item("idEstudio"), "T", "0404050802", "0404060101")
            validarEstados()
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

        Catch ex As ExceptionLogicaNegocio
            ' On a business exception the grids are rebuilt from what was saved before the
            ' failure, and the exception message is shown in place of success.
            RecargaInformacion()
            lblExito.Visible = False
            lblAreaSeleccionObligatorio.Text = ex.Message
            lblAreaSeleccionObligatorio.Visible = True

        End Try


    End Sub

    Protected Sub gvListaAreasOrganizacionales_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaAreasOrganizacionales.RowCommand
        Try

            ' ASIGNAR opens office assignment for the area carried in CommandArgument. The
            ' redirect's ThreadAbortException is not an ExceptionLogicaNegocio, so this catch does
            ' not intercept it.
            If (e.CommandName = "ASIGNAR") Then
                Response.Redirect("AsignarOficinas.aspx?idEmpresa=" & Request.Item("idEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & "&id=" & Request.Item("id") & "&idArea=" & e.CommandArgument)
            End If
        Catch ex As ExceptionLogicaNegocio

        End Try

    End Sub
    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Opens the notes list with the same company, study, stage and user context.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Request.Item("idEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&id=" & Request.Item("id") & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub
    ''' <summary>
    ''' Shared refresh used after every change and in the catch blocks. It rebinds the three grids,
    ''' updates the states from 0404050802 to 0404060101, reruns validarEstados and hides only the
    ''' required-selection label. Callers set the success or error text after calling it.
    ''' </summary>
    Public Sub RecargaInformacion()
        Dim cdaosite As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        CargarAreasPruebasCumplimientoElegibles()
        CargarAreasPruebasCumplimiento()
        ConsultarAreasOficinas()
        cdaosite.ActualizarEstados(Request.Item("idEmpresa"), Request.Item("idEstudio"), "T", "0404050802", "0404060101")
        validarEstados()
        lblAreaSeleccionObligatorio.Visible = False
    End Sub
    ''' <summary>
    ''' Queues an area-level site (office 0, zone 0) for each checked eligible area that has none in
    ''' this stage, then saves the queued sites.
    ''' </summary>
    Protected Sub btnSelUno_Click(sender As Object, e As EventArgs) Handles btnSelUno.Click
        Dim objDsSitio = New DsSitio()
        Dim CDaoSitio = New DaoSitio
        Dim chk As System.Web.UI.WebControls.CheckBox
        Dim CDaoEstudioArea = New DaoEstudioArea
        Dim idEstudioArea As DsEstudioArea
        Dim ds2 As DataSet
        Dim contador As Integer = 0

        Dim IdArea As Integer
        Dim lblEstudioArea As Label

        For Each objRow As GridViewRow In gvListaAreaElegibles.Rows
            If objRow.RowType = DataControlRowType.DataRow Then
                chk = DirectCast(objRow.FindControl("chkAreaSeleccionada"), CheckBox)
                lblEstudioArea = DirectCast(objRow.FindControl("lblEstudioArea"), Label)
                IdArea = objRow.Cells(1).Text
                If chk.Checked = True Then
                    ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                    Dim dsEstudioArea1 As DsEstudioArea = CDaoEstudioArea.ConsultarAreasPorIdEstudio(Request.Item("idEstudio"), CStr(IdArea))
                    If ds2.Tables(0).Rows.Count = 0 Then

                        objDsSitio.tblSitio.AddtblSitioRow(objDsSitio.tblSitio.NewtblSitioRow)
                        objDsSitio.tblSitio.Item(contador).idArea = IdArea
                        objDsSitio.tblSitio.Item(contador).idEstudio = Request.Item("idEstudio")
                        objDsSitio.tblSitio.Item(contador).idEstudioArea = dsEstudioArea1.TblEstudioArea(0).idEstudioArea
                        objDsSitio.tblSitio.Item(contador).idOficina = 0
                        objDsSitio.tblSitio.Item(contador).idZona = 0
                        objDsSitio.tblSitio.Item(contador).idEtapa = Left(Request.Item("id"), 6)
                        contador = contador + 1
                    End If


                End If
            End If
        Next
        Try
            ' An empty queue shows the required-selection message. This covers both nothing
            ' checked and every checked area already having a site.
            If objDsSitio.tblSitio.Rows.Count > 0 Then
                For Each drvTemp As DsSitio.tblSitioRow In objDsSitio.tblSitio.Rows
                    CDaoSitio.AgregaSitio(drvTemp)
                Next

                RecargaInformacion()
                lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                lblAreaSeleccionObligatorio.Visible = False
            ElseIf objDsSitio.tblSitio.Rows.Count = 0 Then
                lblExito.Visible = False
                lblAreaSeleccionObligatorio.Text = String.Format(GetGlobalResourceObject("idioma", "lblAreaSeleccionObligatorio"))
                lblAreaSeleccionObligatorio.Visible = True
            End If
        Catch ex As ExceptionLogicaNegocio
            RecargaInformacion()
            lblExito.Visible = False
            lblAreaSeleccionObligatorio.Text = ex.Message
            lblAreaSeleccionObligatorio.Visible = True

        End Try


    End Sub

    ''' <summary>
    ''' Same as btnSelUno, but for every eligible row without reading any checkbox. GridView.Rows
    ''' holds only data rows, so no row-type check is needed. Success is shown even when every area
    ''' already had a site and nothing was inserted.
    ''' </summary>
    Protected Sub btnSelTodos_Click(sender As Object, e As EventArgs) Handles btnSelTodos.Click
        Dim objDsSitio = New DsSitio()
        Dim CDaoSitio = New DaoSitio
        Dim CDaoEstudioArea = New DaoEstudioArea
        Dim idEstudioArea As DsEstudioArea
        Dim ds2 As DataSet
        Dim contador As Integer = 0

        Dim IdArea As Integer
        Dim lblEstudioArea As Label

        For Each objRow As GridViewRow In gvListaAreaElegibles.Rows
            lblEstudioArea = DirectCast(objRow.FindControl("lblEstudioArea"), Label)
            IdArea = objRow.Cells(1).Text
            ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
            Dim dsEstudioArea1 As DsEstudioArea = CDaoEstudioArea.ConsultarAreasPorIdEstudio(Request.Item("idEstudio"), CStr(IdArea))
            If ds2.Tables(0).Rows.Count = 0 Then

                objDsSitio.tblSitio.AddtblSitioRow(objDsSitio.tblSitio.NewtblSitioRow)
                objDsSitio.tblSitio.Item(contador).idArea = IdArea
                objDsSitio.tblSitio.Item(contador).idEstudio = Request.Item("idEstudio")
                objDsSitio.tblSitio.Item(contador).idEstudioArea = dsEstudioArea1.TblEstudioArea(0).idEstudioArea
                objDsSitio.tblSitio.Item(contador).idOficina = 0
                objDsSitio.tblSitio.Item(contador).idZona = 0
                objDsSitio.tblSitio.Item(contador).idEtapa = Left(Request.Item("id"), 6)
                contador = contador + 1
            End If
        Next
        Try
            For Each drvTemp As DsSitio.tblSitioRow In objDsSitio.tblSitio.Rows

                CDaoSitio.AgregaSitio(drvTemp)
            Next
            RecargaInformacion()
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            lblAreaSeleccionObligatorio.Visible = False
        Catch ex As ExceptionLogicaNegocio
            RecargaInformacion()
            lblExito.Visible = False
            lblAreaSeleccionObligatorio.Text = ex.Message
            lblAreaSeleccionObligatorio.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the sites of each row whose deselect box is checked, right away and row by row.
    ''' Marker "0" deletes only the area's sites; any other marker also calls EliminaAreasConOficina
    ''' first.
    ''' </summary>
    Protected Sub btndesSelUno_Click(sender As Object, e As EventArgs) Handles btndesSelUno.Click
        Dim objDsSitio = New DsSitio()
        Dim CDaoSitio = New DaoSitio
        Dim chk As System.Web.UI.WebControls.CheckBox
        Dim CDaoEstudioArea = New DaoEstudioArea
        Dim ds2 As DataSet
        Dim contador As Integer = 0

        Dim IdArea As Integer
        Dim lblEstudioArea As Label
        Dim lblSitioTieneOficinas As Label
        Dim contadorDeSeleccion As Integer = 0
        For Each objRow As GridViewRow In gvListaAreasOrganizacionales.Rows
            If objRow.RowType = DataControlRowType.DataRow Then
                chk = DirectCast(objRow.FindControl("ChkDeseleccion"), CheckBox)
                lblEstudioArea = DirectCast(objRow.FindControl("lblEstudioArea"), Label)
                lblSitioTieneOficinas = DirectCast(objRow.FindControl("lblTieneoficinaPrueba"), Label)

                IdArea = objRow.Cells(1).Text
                If chk.Checked = True Then
                    If lblSitioTieneOficinas.Text = "0" Then
                        ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                        If ds2.Tables(0).Rows.Count > 0 Then
                            For Each Objsitio As DataRow In ds2.Tables(0).Rows
                                CDaoSitio.EliminaSitio(Objsitio.Item("idSitio"))
                            Next
                        End If
                    ElseIf lblSitioTieneOficinas.Text <> "0" Then
                        CDaoSitio.EliminaAreasConOficina(IdArea, lblEstudioArea.Text, Left(Request.Item("id"), 6), Request.Item("idEstudio"))
                        ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                        If ds2.Tables(0).Rows.Count > 0 Then
                            For Each Objsitio As DataRow In ds2.Tables(0).Rows
                                CDaoSitio.EliminaSitio(Objsitio.Item("idSitio"))
                            Next
                        End If

                    End If
                ElseIf chk.Checked = False Then
                    ' Counts unchecked rows; when this equals the row count nothing was selected,
                    ' which includes an empty grid where 0 equals 0.
                    contadorDeSeleccion = contadorDeSeleccion + 1
                End If

            End If

        Next
        If contadorDeSeleccion = gvListaAreasOrganizacionales.Rows.Count Then 'si no selecciono nada

            lblAreaSeleccionObligatorio.Text = String.Format(GetGlobalResourceObject("idioma", "lblAreaSeleccionObligatorio"))
            lblAreaSeleccionObligatorio.Visible = True
            lblExito.Visible = False
        Else

            ' BorrarSitiosNoDebilidad runs for the whole study, not only the deselected areas,
            ' before the grids and states are refreshed.
            CDaoSitio.BorrarSitiosNoDebilidad(Request.Item("idEstudio"))
            RecargaInformacion()
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            lblAreaSeleccionObligatorio.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the btndesSelUno deletions to every chosen area without reading the checkbox, then
    ''' runs the same study-wide cleanup and refresh. There is no Try here, so a business exception
    ''' from the DAO propagates out of the handler.
    ''' </summary>
    Protected Sub btndesSelTodos_Click(sender As Object, e As EventArgs) Handles btndesSelTodos.Click
        Dim objDsSitio = New DsSitio()
        Dim CDaoSitio = New DaoSitio
        Dim chk As CheckBox
        Dim CDaoEstudioArea = New DaoEstudioArea
        Dim ds2 As DataSet
        Dim contador As Integer = 0
        Dim IdArea As Integer
        Dim lblEstudioArea As Label
        Dim lblSitioTieneOficinas As Label

        For Each objRow As GridViewRow In gvListaAreasOrganizacionales.Rows
            If objRow.RowType = DataControlRowType.DataRow Then
                chk = DirectCast(objRow.FindControl("ChkDeseleccion"), CheckBox)
                lblEstudioArea = DirectCast(objRow.FindControl("lblEstudioArea"), Label)
                lblSitioTieneOficinas = DirectCast(objRow.FindControl("lblTieneoficinaPrueba"), Label)

                IdArea = objRow.Cells(1).Text

                If lblSitioTieneOficinas.Text = "0" Then
                    ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                    If ds2.Tables(0).Rows.Count > 0 Then
                        For Each Objsitio As DataRow In ds2.Tables(0).Rows
                            CDaoSitio.EliminaSitio(Objsitio.Item("idSitio"))
                        Next
                    End If
                ElseIf lblSitioTieneOficinas.Text <> "0" Then
                    CDaoSitio.EliminaAreasConOficina(IdArea, lblEstudioArea.Text, Left(Request.Item("id"), 6), Request.Item("idEstudio"))
                    ds2 = CDaoSitio.ConsultarSitioPoridAreayEstudio(Request.Item("idEstudio"), IdArea, Left(Request.Item("id"), 6), "")
                    If ds2.Tables(0).Rows.Count > 0 Then
                        For Each Objsitio As DataRow In ds2.Tables(0).Rows
                            CDaoSitio.EliminaSitio(Objsitio.Item("idSitio"))
                        Next
                    End If
                End If
            End If
        Next
        CDaoSitio.BorrarSitiosNoDebilidad(Request.Item("idEstudio"))
        RecargaInformacion()
        lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
        lblExito.Visible = True
        lblAreaSeleccionObligatorio.Visible = False

    End Sub
End Class
