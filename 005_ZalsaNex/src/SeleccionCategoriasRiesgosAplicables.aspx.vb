Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audConfiguracionElementoSGR
Imports Com.Alvozo.Core.Seguridad.Dao

''' <summary>
''' Page where a user marks which risk categories of a company apply to an annual planning period,
''' either internal (moduloplaneacion = 1) or external (any other value). Page_Load builds the
''' header menu and fills the grid on the first request. On every request it recomputes the Save
''' button's state from the user's profile and the plan status, then runs validarEstados.
''' btnGuardar_Click turns the grid into a typed dataset, inserts newly checked categories, and
''' deletes unchecked ones unless they have impact rows. It then re-evaluates the menu step states
''' and rebinds the grid. The company, period and module are read again from the query string on
''' each call; they are not stored.
''' </summary>
Public Class SeleccionCategoriasRiesgosAplicables
    Inherits BasePage


    ''' <summary>
    ''' Company id is taken from the query string on the first load and restored from lblIdEmpresa
    ''' on every request, because page fields do not survive a postback; btnCategoriasRiesgo_Click
    ''' reads it.
    ''' </summary>
    Private idEmpresa As Int32
    Private idEstudio As Int32
    Private idCategoriaRiesgo As Int32
    ''' <summary>
    ''' Each page instance gets the site-map DAO through ObtenerInstancia; validarEstados uses it to
    ''' write menu step states.
    ''' </summary>
    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()

    ''' <summary>
    ''' Order matters here: the header and grid are built only on the first load, the company id is
    ''' restored next, and the permission checks and validarEstados run on every request, postbacks
    ''' included, so btnGuardar.Enabled is recomputed before any click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        btnCategoriasRiesgo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMantenimientoCategorias")))
        If Not IsPostBack Then
            ' The query value is compared to 1 under VB late-bound rules; a numeric value other
            ' than 1 goes to the external branch.
            If (Request("moduloplaneacion") = 1) Then

                Dim EncabezadoPlaneacionInternas = CType(Master, EncabezadoAudap)
                ' The query string is handed to the header so that menu links keep the company,
                ' period and user; the module number is fixed in the text to match this branch.
                Dim rutaCompletaPaginaM As String = "?idEmpresa=" + Request("IdEmpresa") + _
                                                           "&moduloplaneacion=1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + _
                                                           "&idUsuario=" + Request("idUsuario")
                EncabezadoPlaneacionInternas.CargarMenuPlaneacionAnualInternas("040202", 8, rutaCompletaPaginaM, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                EncabezadoPlaneacionInternas.RutaPagina("0402020103", rutaCompletaPaginaM)

            Else

                Dim EncabezadoPlaneacionExternas = CType(Master, EncabezadoAudap)
                Dim rutaCompletaPaginaE As String = "?idEmpresa=" + Request("IdEmpresa") + _
                                                               "&moduloplaneacion=2" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + _
                                                               "&idUsuario=" + Request("idUsuario")
                EncabezadoPlaneacionExternas.CargarMenuPlaneacionAnualExternas("040201", 8, rutaCompletaPaginaE, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                EncabezadoPlaneacionExternas.RutaPagina("0402010103", rutaCompletaPaginaE)

            End If
            ' When IdEmpresa is missing, the grid and company name are not loaded, idEmpresa stays
            ' 0 and the label gets "0".
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                LlenarcategoriasRiesgo(CInt(Request("idEmpresa")))
                CargarNombreEmpresa(CInt(Request("idEmpresa")))
            End If
            lblIdEmpresa.Text = CStr(idEmpresa)
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        ' Permissions are checked on postbacks too, so a plan closed between requests disables
        ' Save at the next round trip.
        If (Request("moduloplaneacion") = 1) Then
            ValidarPermisosSoloLecturaInternas()

        Else
            ValidarPermisosSoloLecturaExternas()
        End If
        ' On a postback this runs before btnGuardar_Click, and the click handler calls it again
        ' after saving.
        validarEstados()
    End Sub

    'Validar Permisos de Planeacion
    Sub ValidarPermisosSoloLecturaInternas()

        'Consultar el perfil del usuario 
        Dim Usuario As New ConfiguracionEmpresa.DaoUsuario
        ' The user id comes from the session object; the profile is looked up for that user and
        ' the query-string company.
        Dim sesionUsuario As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim perfiltbl As DataSet = Usuario.PerfilUsuario(sesionUsuario.IdUsuario, CInt(Request("idEmpresa")), 0)

        Dim EstadosPlan As New audDaoEstadosPlaneacion()
        Dim EstadosPlantbl As DataSet = EstadosPlan.ConsultarEstadoDeplanInterno(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

        'Redirecciona sino tiene permitos para ver esta página
        If (perfiltbl.Tables(0).Rows.Count = 0) Then
            ' Response.Redirect with one argument ends the response, so the Rows(0) reads below
            ' are not reached when the user has no profile for this company.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Es Coordinador, Jefe director o supervisor(el Auditor solo puede ver) o plan es cerrado
        If (perfiltbl.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or perfiltbl.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or perfiltbl.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor) Then
            ' Only these three profiles lose the Save button; any other profile keeps it enabled
            ' unless the plan is finished.
            btnGuardar.Enabled = False
        End If

        If (EstadosPlantbl.Tables(0).Rows.Count > 0) Then
            ' Both tests are needed because a Boolean True converts to -1 under VB rules and so is
            ' not equal to 1; the second comparison covers a bit-typed "terminado" column.
            If (EstadosPlantbl.Tables(0).Rows(0).Item("terminado") = 1) Or (EstadosPlantbl.Tables(0).Rows(0).Item("terminado") = True) Then

                btnGuardar.Enabled = False
            End If
        End If
    End Sub

    'Validar Permiso Planeacion Externas
    Sub ValidarPermisosSoloLecturaExternas()

        'Consultar el perfil del usuario 
        Dim Usuario As New ConfiguracionEmpresa.DaoUsuario
        Dim sesionUsuario As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        ' Same profile lookup as the internal variant; only the plan-status query below differs.
        Dim perfiltbl As DataSet = Usuario.PerfilUsuario(sesionUsuario.IdUsuario, CInt(Request("idEmpresa")), 0)

        Dim EstadosPlan As New audDaoEstadosPlaneacion()
        Dim EstadosPlantbl As DataSet = EstadosPlan.ConsultarEstadoDeplanExternas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

        'Redirecciona sino tiene permitos para ver esta página
        If (perfiltbl.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Es Coordinador, Jefe director o supervisor(el Auditor solo puede ver) o plan es cerrado
        If (perfiltbl.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or perfiltbl.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or perfiltbl.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor) Then
            btnGuardar.Enabled = False
        End If

        If (EstadosPlantbl.Tables(0).Rows.Count > 0) Then
            ' Only the numeric test is made here, unlike the internal variant.
            If (EstadosPlantbl.Tables(0).Rows(0).Item("terminado") = 1) Then
                btnGuardar.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gets the company service from the service locator and shows the name from the first row of
    ''' the result; it expects the company to exist, because an empty table fails on the index.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim LnEmpresa As IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa
        dsDatosEmpresa = LnEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Loads the categories for the company, the query-string period and the module, and binds
    ''' them; RowDataBound then sets each row's checkbox.
    ''' </summary>
    Private Sub LlenarcategoriasRiesgo(ByVal idEmpresa As Int32)

        Dim DaoCategoriaRiesgo As New audDaoCategoriaRiesgo()
        Dim TblCategoria As DsCategoriaRiesgo = DaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(idEmpresa, CInt(Request("periodoFiscal")), CInt(Request("moduloPlaneacion")))
        gvListaCategoria.DataSource = TblCategoria
        gvListaCategoria.DataBind()
        gvListaCategoria.Visible = True
    End Sub

    ''' <summary>
    ''' A value other than "0" in lblIdCategorias marks a category that is already selected, so its
    ''' box starts checked; for example "0" leaves it unchecked, and any other value such as "12"
    ''' checks it.
    ''' </summary>
    Protected Sub gvListaCategoria_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCategoria.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chk As CheckBox = CType(e.Row.FindControl("chkCategoria"), CheckBox)
            Dim lblIdCategoria As Label = CType(e.Row.FindControl("lblIdCategorias"), Label)
            If lblIdCategoria.Text <> "0" Then
                chk.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a local dataset of candidate changes from the grid, then applies inserts and
    ''' deletions one row at a time.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click

        Dim CheckBox As CheckBox

        Dim dsSeleccion As DsCategoriaRiesgo
        Dim i As Int32
        Dim NewRowCategoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow
        Dim idCategoriaRiesgo As Int32
        Dim idUsuario As Integer
        Dim sesionUsuario As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        idUsuario = sesionUsuario.IdUsuario

        ' i counts the rows added so far, so TblCategoriaRiesgo(i) is always the row just
        ' appended.
        dsSeleccion = New DsCategoriaRiesgo()
        i = 0
        Dim audDaoCategoriaRiesgo As audDaoCategoriaRiesgo = New audDaoCategoriaRiesgo()

        Try


        Catch exLN As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exLN)
            btnGuardar.Visible = True
            Exit Sub
        End Try

        Dim row As GridViewRow

        ' Rows that are unchecked and were never selected are skipped, because nothing needs to
        ' change for them.
        For Each row In gvListaCategoria.Rows
            If row.RowType = DataControlRowType.DataRow Then
                CheckBox = CType(row.FindControl("chkCategoria"), System.Web.UI.WebControls.CheckBox)
                Dim lblIdCategoria = CType(row.FindControl("lblIdCategorias"), System.Web.UI.WebControls.Label)
                Dim lblIdModRiesgo = CType(row.FindControl("lblIdModRiesgo"), System.Web.UI.WebControls.Label)

                If CheckBox.Checked Or lblIdCategoria.Text <> "0" Then

                    ' An empty row is appended first and then filled through the index i.
                    dsSeleccion.TblCategoriaRiesgo.AddTblCategoriaRiesgoRow(dsSeleccion.TblCategoriaRiesgo.NewTblCategoriaRiesgoRow())

                    ' The category id is the text of the first grid cell; CInt throws if that cell
                    ' is not numeric.
                    idCategoriaRiesgo = CInt(row.Cells(0).Text)

                    ' seleccionado keeps the prior selection marker from the label, or 0 when the
                    ' category was not selected before; it is compared with chekeado below to
                    ' choose the action.
                    If lblIdCategoria.Text <> "0" Then
                        dsSeleccion.TblCategoriaRiesgo(i).seleccionado = CInt(lblIdCategoria.Text)
                    Else
                        dsSeleccion.TblCategoriaRiesgo(i).seleccionado = 0
                    End If
                    idCategoriaRiesgo = CInt(row.Cells(0).Text)
                    dsSeleccion.TblCategoriaRiesgo(i).idCategoriaRiesgo = idCategoriaRiesgo
                    dsSeleccion.TblCategoriaRiesgo(i).chekeado = CheckBox.Checked

                    dsSeleccion.TblCategoriaRiesgo(i).idModRiesgo = CInt(lblIdModRiesgo.Text)

                    ' Period, company and module come from the query string, so each saved row
                    ' belongs to the context the page was opened with.
                    dsSeleccion.TblCategoriaRiesgo(i).annoFiscal = CInt(Request("periodoFiscal"))
                    dsSeleccion.TblCategoriaRiesgo(i).idEmpresa = CInt(Request("idEmpresa"))
                    dsSeleccion.TblCategoriaRiesgo(i).idModuloPlaneacion = CInt(Request("moduloPlaneacion"))

                    i += 1
                End If
            End If
        Next

        Try
            Dim modRiesgo As audDaoModeloRiesgo = New audDaoModeloRiesgo()
            Dim DsCategorias As DsCategoriaRiesgo
            DsCategorias = modRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")), "")
            Dim conImpacto As Boolean = False

            ' Decision per row: seleccionado 0 and checked means insert. A nonzero seleccionado
            ' and unchecked means try to delete. A nonzero seleccionado that is still checked does
            ' nothing. For example, a row with marker 5 whose box was cleared is deleted only if
            ' the impact query returns no rows.
            For Each NewRowCategoria In dsSeleccion.TblCategoriaRiesgo.Rows

                If NewRowCategoria.seleccionado = 0 Then
                    If NewRowCategoria.chekeado = True Then


                        audDaoCategoriaRiesgo.InsertarCategoria(NewRowCategoria)
                    End If
                Else
                    If NewRowCategoria.chekeado = False Then
                        ' The impact query differs by module, but both variants take the category,
                        ' the period and the company.
                        If (Request("moduloplaneacion") = 1) Then

                            Dim EstadosPlanInternas As New audDaoEstadosPlaneacion()
                            Dim EstadoRiegoInternas As DataSet
                            EstadoRiegoInternas = EstadosPlanInternas.ConsultarCategoriasdeRiesgoAsociadoconimpactointernas(NewRowCategoria.idCategoriaRiesgo, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                            If EstadoRiegoInternas.Tables(0).Rows.Count > 0 Then

                                lblConImpacto.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblCategoriaConimpacto")))
                                lblConImpacto.Visible = True
                                ' Once a category is blocked, conImpacto stays True for the rest
                                ' of the loop. Later successful deletions then set
                                ' lblConImpacto.Visible from it and keep the warning shown,
                                ' instead of hiding it.
                                conImpacto = True
                                lblExito.Visible = False
                            Else
                                lblConImpacto.Visible = conImpacto
                                lblExito.Visible = False

                                ' The category id is passed as a string to the delete call.
                                audDaoCategoriaRiesgo.EliminarCategoriaRiesgoSeleccionada(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloPlaneacion")), CStr(NewRowCategoria.idCategoriaRiesgo))
                            End If
                        Else

                            Dim EstadosPlanExternas As New audDaoEstadosPlaneacion()
                            Dim EstadoRiegoExternas As DataSet
                            EstadoRiegoExternas = EstadosPlanExternas.ConsultarCategoriasdeRiesgoAsociadoconimpacto(NewRowCategoria.idCategoriaRiesgo, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                            If EstadoRiegoExternas.Tables(0).Rows.Count > 0 Then
                                lblConImpacto.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblCategoriaConimpacto")))
                                lblConImpacto.Visible = True
                                conImpacto = True
                                lblExito.Visible = False
                            Else
                                lblConImpacto.Visible = conImpacto
                                lblExito.Visible = False
                                audDaoCategoriaRiesgo.EliminarCategoriaRiesgoSeleccionada(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloPlaneacion")), CStr(NewRowCategoria.idCategoriaRiesgo))
                            End If

                        End If
                    End If
                End If

            Next
            ' The query runs again after the changes so that the result reflects the inserts and
            ' deletions just made.
            DsCategorias = modRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")), "")

            ' When no category remains associated, the page shows the mandatory-selection error
            ' instead of success.
            If DsCategorias.TblCategoriaRiesgo.Rows.Count > 0 Then
                lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
                ' Success is shown only when no unchecked category was blocked by impact rows.
                lblExito.Visible = Not conImpacto
                lblError.Visible = False
            Else
                lblError.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSeleccionCategoriaObligatoria")))
                lblError.Visible = True
                lblExito.Visible = False
            End If

            ' Step states and the menu are refreshed after saving, and the grid is rebound so the
            ' checkboxes and markers match the stored data.
            validarEstados()

            LlenarcategoriasRiesgo(CInt(Request("idEmpresa")))

        Catch exLN As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exLN)
            btnGuardar.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Writes the "T" state for a menu step and rebuilds the header so it shows that state. With
    ''' associated categories, the step code ending in 0104 is written, but only if the stored
    ''' maximum finished step is below the query value "id" or the "sin impacto" query returns rows.
    ''' With none, the code ending in 0103 is written unconditionally.
    ''' </summary>
    Protected Sub validarEstados()
        Dim modRiesgo As audDaoModeloRiesgo = New audDaoModeloRiesgo()
        Dim DsCategorias As DsCategoriaRiesgo

        DsCategorias = modRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")), "")

        Dim EstadosPlan As New audDaoEstadosPlaneacion()
        ' Both the internal and the external maximum-step queries run whatever the module; each
        ' branch reads only its own, and both expect at least one row.
        Dim dsmaxpasoterm As DataSet = EstadosPlan.ConsultarMaximopasoTerminadointernas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        Dim dsmaxpasotermexternas As DataSet = EstadosPlan.ConsultarMaximopasoTerminadoexternas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        If DsCategorias.TblCategoriaRiesgo.Rows.Count > 0 Then
            If (Request("moduloplaneacion") = 1) Then

                Dim dscateg As DataSet = EstadosPlan.Consultarcategoriassinimpactointernasuno(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), 1)
                ' The stored maximum is compared with the raw query string "id" under late-bound
                ' rules.
                If (dsmaxpasoterm.Tables(0).Rows(0).Item("maximo") < Request("id")) Or (dscateg.Tables(0).Rows.Count > 0) Then
                    ' The header is rebuilt after the state update so that the menu drawn by
                    ' Page_Load is replaced with one that shows the new step state.
                    daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020104")

                    Dim EncabezadoPlaneacionInternas = CType(Master, EncabezadoAudap)
                    Dim rutaCompletaPaginaM As String = "?idEmpresa=" + Request("IdEmpresa") + _
                                                           "&moduloplaneacion=1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + _
                                                           "&idUsuario=" + Request("idUsuario")
                    EncabezadoPlaneacionInternas.CargarMenuPlaneacionAnualInternas("040202", 8, rutaCompletaPaginaM, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                    EncabezadoPlaneacionInternas.RutaPagina("0402020103", rutaCompletaPaginaM)

                End If
            Else

                Dim dscateg As DataSet = EstadosPlan.Consultarcategoriassinimpactoexternasuno(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), 2)
                If (dsmaxpasotermexternas.Tables(0).Rows(0).Item("maximo") < Request("id")) Or (dscateg.Tables(0).Rows.Count > 0) Then

                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040201", "0402010104")
                    Dim EncabezadoPlaneacionExternas = CType(Master, EncabezadoAudap)
                    Dim rutaCompletaPaginaE As String = "?idEmpresa=" + Request("IdEmpresa") + _
                                                               "&moduloplaneacion=2" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + _
                                                               "&idUsuario=" + Request("idUsuario")
                    EncabezadoPlaneacionExternas.CargarMenuPlaneacionAnualExternas("040201", 8, rutaCompletaPaginaE, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                    EncabezadoPlaneacionExternas.RutaPagina("0402010103", rutaCompletaPaginaE)

                End If
            End If

        ElseIf DsCategorias.TblCategoriaRiesgo.Rows.Count = 0 Then

            If (Request("moduloplaneacion") = 1) Then

                ' With no associated categories, the internal step for this page's own code is
                ' written, so the menu reflects the empty selection.
                daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020103")

                Dim EncabezadoPlaneacionInternas = CType(Master, EncabezadoAudap)
                Dim rutaCompletaPaginaM As String = "?idEmpresa=" + Request("IdEmpresa") + _
                                                           "&moduloplaneacion=1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + _
                                                           "&idUsuario=" + Request("idUsuario")
                EncabezadoPlaneacionInternas.CargarMenuPlaneacionAnualInternas("040202", 8, rutaCompletaPaginaM, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                EncabezadoPlaneacionInternas.RutaPagina("0402020103", rutaCompletaPaginaM)

            Else
                ' The external counterpart of the empty case writes the same state to the external
                ' menu.
                daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040201", "0402010103")
                Dim EncabezadoPlaneacionExternas = CType(Master, EncabezadoAudap)
                Dim rutaCompletaPaginaE As String = "?idEmpresa=" + Request("IdEmpresa") + _
                                                           "&moduloplaneacion=2" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + _
                                                           "&idUsuario=" + Request("idUsuario")
                EncabezadoPlaneacionExternas.CargarMenuPlaneacionAnualExternas("040201", 8, rutaCompletaPaginaE, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                EncabezadoPlaneacionExternas.RutaPagina("0402010103", rutaCompletaPaginaE)

            End If
        End If
    End Sub

    Protected Sub btnCategoriasRiesgo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCategoriasRiesgo.Click
        ' idEmpresa was restored from lblIdEmpresa in Page_Load, which runs before this click
        ' handler; the other values are passed through from the current query string.
        Response.Redirect("audListarCategorias.aspx?IdEmpresa=" & CStr(idEmpresa) & "&IdModRiesgo=" & Request("IdModRiesgo") & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
