Imports Telerik.ReportViewer.WebForms
Imports Telerik.Reporting
Imports Com.Alvozo.Reportes
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Comunes.manejoErrores
Imports Com.Alvozo.Comunes.Constantes

''' <summary>
''' Shows, for one study stage, compliance results of a chosen area and its sites: areas marked by
''' whether an auditor opinion exists, the opinion editor, findings with numbered recommendations, a
''' color-coded site summary with an averaged footer, two report charts and a reasons-by-site matrix
''' with totals and percentages. The stage key is the first six characters of the id request value.
''' CargarArea must load first, since later loaders filter by the area selection and ValidarEstados
''' reads the AreasSinOpinion count it leaves. Changing area reruns the dependent loaders; saving an
''' opinion stores it, rebuilds the area list and recomputes stage state.
''' </summary>
Public Class ResultadosEvaluacionporAreaySitio
    Inherits BasePage
    ''' <summary>
    ''' Filled from the request in Page_Load on the first request only; the loaders below read the
    ''' request directly rather than these fields.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean
    ''' <summary>
    ''' Count of areas with no stored opinion, raised by CargarArea once per such area and read by
    ''' ValidarEstados to choose how stage states are updated. It starts at zero on each request
    ''' because the page object is rebuilt per request, so it is only meaningful after CargarArea
    ''' has run in the same request.
    ''' </summary>
    Private AreasSinOpinion As Integer = 0
    ''' <summary>
    ''' Running sums that gvListaSitios_RowDataBound adds to for each data row and that its footer
    ''' branch divides by TotalFilas; a second bind of the site grid within the same request would
    ''' add onto the earlier sums.
    ''' </summary>
    Private TotalPEEtapa5 As Decimal = 0
    Private TotalPEEtapa6 As Decimal = 0
    Private TotalRREtapa6 As Decimal = 0
    Private TotalPuntaje As Decimal = 0
    Private TotalCumplimiento As Decimal = 0
    ''' <summary>
    ''' Number of data rows bound so far in gvListaSitios, used as the divisor for every footer
    ''' average.
    ''' </summary>
    Private TotalFilas As Integer = 0

    ''' <summary>
    ''' Switches the multiview to the view whose index is the clicked item's value, so item values
    ''' must be numeric and match view positions; Integer.Parse throws on anything else.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = Integer.Parse(e.Item.Value)
        ' The clicked item is made non-selectable so it cannot be clicked again while active, and
        ' every other item is made selectable again.
        For i = 0 To MenuPestanas.Items.Count - 1
            ' e.Item.Value is a string compared with the integer loop index through implicit
            ' conversion; only values 0, 1 and 2 reach a branch that disables selection, so any
            ' other value leaves the clicked item selectable.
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


            Else
                MenuPestanas.Items(i).Selectable = True
                ' Runs once for each non-clicked item, so the success message is hidden and the
                ' chart parameters are reapplied from the current area selection on every tab
                ' change.
                lblExito.Visible = False
                cargarGraficas()

            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' First-request styling: the first tab starts selected and selected items get a solid
        ' black border.
        If Not Page.IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        End If
        If Not IsPostBack Then

            Dim header As EncabezadoAudap
            header = Me.Master
            ' Rebuilds the context query string from the incoming company, user and study so the
            ' header menu links keep the same context.
            Dim url As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' CInt turns a missing value into 0 but throws on a non-numeric one, and this runs
            ' before the presence checks below.
            header.CargarMenu("0404", 8, url, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            header.RutaPagina("0404060301", url)

            ' ASP.NET request lookups are case-insensitive, so IdEmpresa and idEmpresa read the
            ' same value; the assignment converts the string to Integer implicitly.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                ' Order matters: CargarArea binds the area dropdown that every later loader
                ' filters by, Cargarsitio binds the site dropdown CargarHallazgos reads,
                ' ValidarEstados needs the count CargarArea leaves, and validarPermisos runs last
                ' so it can disable the save button.
                obtenerNombreEmpresaAndEstudio(idEstudio)
                CargarArea()
                Cargarsitio()
                CargarHallazgos()
                LlenarDatosOpinion()
                CargarSitiosConResultados()
                cargarGraficas()
                CrearMatriz()
                ValidarEstados()
                validarPermisos()

            End If


        End If

    End Sub
    ''' <summary>
    ''' Redirects users with no profile in this company to the no-permission page, and makes the
    ''' page read-only for some profiles or when the stage is closed.
    ''' </summary>
    Sub validarPermisos()

        Dim cierreEtapasDao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEtapas As DataSet = cierreEtapasDao.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim ds As DataSet
        Dim usuarioDao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ds = usuarioDao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect with one argument ends the response, so the row access below is not
        ' reached when the profile query returns nothing.
        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' VB Or does not short-circuit, so the first row of dsEtapas is read in every case and
        ' ConsultarEstadoEtapa must return at least one row. The button is disabled for the two
        ' named profiles, for profile 17, or when EstadoE6 is "T" while the stage key is "040406".
        If ((ds.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0)("idPerfil") = 17) Or (dsEtapas.Tables(0).Rows(0)("EstadoE6") = "T" And Left(Request("id"), 6) = "040406")) Then
            btnguardar.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Updates the stage step states through the site map and reloads the header menu so it
    ''' reflects them; it depends on AreasSinOpinion having been counted by CargarArea in the same
    ''' request.
    ''' </summary>
    Sub ValidarEstados()
        Dim Estados As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim dsEstados As DataSet
        dsEstados = Estados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' With every area holding an opinion and the highest finished step below the current id,
        ' the range of codes from "0404060301" to "0404060302" is marked "T". And does not
        ' short-circuit, so the first row of dsEstados is always read.
        If (AreasSinOpinion = 0 And dsEstados.Tables(0).Rows(0)("maximo") < Request("id")) Then
            Dim daoSiteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060301", "0404060302")

            Dim header As EncabezadoAudap
            header = Me.Master
            Dim urlactualizado = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            header.CargarMenu("0404", 8, urlactualizado, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        ElseIf AreasSinOpinion > 0 Then
            Dim daoSiteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060301", "0404060301")


            Dim header As EncabezadoAudap
            header = Me.Master
            Dim urlactualizado = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            header.CargarMenu("0404", 8, urlactualizado, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        End If
    End Sub
    ''' <summary>
    ''' Shows the study and company names from the first row of the loaded study, so the study must
    ''' exist.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim dsDatosEstudio As DsEstudio
        Dim sistemaGest As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sistemaGest = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsDatosEstudio = sistemaGest.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio(0).nombreEmpresa

    End Sub


    ''' <summary>
    ''' Builds the area dropdown for the study stage. Each area's text gets a localized suffix
    ''' chosen by whether an "AS" opinion row exists for it, and each area without one raises
    ''' AreasSinOpinion. The rows are edited in the DataTable before binding so the suffix appears
    ''' in the dropdown text.
    ''' </summary>
    Private Sub CargarArea()
        Dim totalregistros As Integer = 0
        Dim DaoAreas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim DsAreas As DataSet = DaoAreas.ConsultarAreasPruebas(Request("idEstudio"), Left(Request("id"), 6))
        Dim DaoPruebas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        Dim DsConsultarOpinionPruebas As DataSet
        For Each renglon As DataRow In DsAreas.Tables(0).Rows
            DsConsultarOpinionPruebas = DaoPruebas.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "AS", 0, renglon("idEstudioArea"))
            If DsConsultarOpinionPruebas.Tables(0).Rows.Count = 0 Then
                AreasSinOpinion = AreasSinOpinion + 1
                renglon("identificadorNombre") = renglon("identificadorNombre") & " - " & String.Format(Me.GetGlobalResourceObject("idioma", "lblenEstudio"))
            Else
                If DsConsultarOpinionPruebas.Tables(0).Rows.Count > 0 Then
                    renglon("identificadorNombre") = renglon("identificadorNombre") & " - " & String.Format(Me.GetGlobalResourceObject("idioma", "lblTerminadoM"))
                End If

            End If

        Next
        ' Rebinding replaces the items, which is why btnguardar_Click restores the previous
        ' selection afterwards.
        drpAreaSeleccionada.DataSource = DsAreas.Tables(0)
        drpAreaSeleccionada.DataTextField = "identificadorNombre"
        drpAreaSeleccionada.DataValueField = "idEstudioArea"
        drpAreaSeleccionada.DataBind()
    End Sub

    ''' <summary>
    ''' Reruns the area-dependent loaders in the same order as the first load, so the site dropdown
    ''' is rebound before findings are read for its selected site; area list, stage state and
    ''' permissions are left as they are.
    ''' </summary>
    Protected Sub drpAreaSeleccionada_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreaSeleccionada.SelectedIndexChanged
        Cargarsitio()
        CargarHallazgos()
        LlenarDatosOpinion()
        CargarSitiosConResultados()
        lblExito.Visible = False
        cargarGraficas()
        CrearMatriz()
    End Sub
    ''' <summary>
    ''' Puts the trimmed opinion of the first matching row for the selected area in the editor, or
    ''' clears it when the area has none.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim DaoPruebas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        Dim DsConsultarOpinionPruebas As DataSet = DaoPruebas.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "AS", 0, drpAreaSeleccionada.SelectedValue)
        If DsConsultarOpinionPruebas.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Trim(DsConsultarOpinionPruebas.Tables(0).Rows(0)("opinion").ToString())
        Else
            txtopinionAuditor.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Saves the opinion of the selected area with the session user, then refreshes the editor,
    ''' area list, stage state and charts.
    ''' </summary>
    Protected Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        Dim DaoPruebas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        ' The area id is kept in a label because CargarArea rebinds the dropdown; it is written
        ' back after the reload so the user stays on the same area.
        lblareaSeleccionada.Text = drpAreaSeleccionada.SelectedValue
        DaoPruebas.GuardarOpinionAuditorPruebas(Left(Request("id"), 6), Request("idEstudio"), "AS", 0, drpAreaSeleccionada.SelectedValue, txtopinionAuditor.Text, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        LlenarDatosOpinion()
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ' CargarArea recounts AreasSinOpinion from zero in this request, so ValidarEstados right
        ' after sees the count including the opinion just saved.
        CargarArea()
        ValidarEstados()
        drpAreaSeleccionada.SelectedValue = lblareaSeleccionada.Text

        cargarGraficas()
    End Sub

    ''' <summary>
    ''' Binds the per-site summary grid for the selected area after filling each row's Hallazgo
    ''' column with the ids of that site's findings.
    ''' </summary>
    Private Sub CargarSitiosConResultados()
        Dim DaoSitios As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim dsResultadosResumenporSitio As DataSet = DaoSitios.ResultadosResumenporSitio(Request("idEstudio"), Left(Request("id"), 6), Request("idEmpresa"), drpAreaSeleccionada.SelectedValue)
        Dim DaoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim dsHallazgos As DataSet
        For Each renglon As DataRow In dsResultadosResumenporSitio.Tables(0).Rows
            dsHallazgos = DaoHallazgos.ConsultarDatosHallazgos(Left(Request("id"), 6), Request("idEstudio"), "", "", renglon("idSitioSeleccionado"), "", "", "")
            If dsHallazgos.Tables(0).Rows.Count > 0 Then
                Dim cont As Integer = 1
                For Each renglonHallazgo As DataRow In dsHallazgos.Tables(0).Rows
                    ' Each finding id is appended followed by a line break and "- ". If the column
                    ' starts empty and the site has findings 7 and 9, it becomes "7", line break,
                    ' "- 9", line break, "- ".
                    renglon("Hallazgo") = renglon("Hallazgo") & renglonHallazgo("idHallazgo") & vbNewLine & "- "
                    cont = cont + 1
                Next
                ' VB Trim removes only the trailing space, and one more character is cut, so the
                ' example ends as "7", line break, "- 9", line break, losing the final dash. Sites
                ' without findings get an empty string.
                renglon("Hallazgo") = Left(renglon("Hallazgo"), Len(Trim(renglon("Hallazgo"))) - 1)
            Else
                renglon("Hallazgo") = ""

            End If

        Next
        gvListaSitios.DataSource = dsResultadosResumenporSitio
        gvListaSitios.DataBind()
        gvListaSitios.Visible = True

    End Sub
    ''' <summary>
    ''' Passes the study, company, area and stage key to the compliance chart, and the study, stage
    ''' and area to the reasons chart. The viewers' reports are cast to these report types, so any
    ''' other report type there fails the cast.
    ''' </summary>
    Sub cargarGraficas()


        Dim rptGraficaResultados As ReporteGraficaSitiosCumplimientoPorAreaySitio
        rptGraficaResultados = Me.rvAmenazasCumplimiento.Report
        rptGraficaResultados.IdEstudio = Request("IdEstudio")
        rptGraficaResultados.IdEmpresa = Request("IdEmpresa")
        rptGraficaResultados.IdEstudioArea = drpAreaSeleccionada.SelectedValue
        rptGraficaResultados.IdEtapa = Left(Request("id"), 6)
        Me.rvAmenazasCumplimiento.Visible = True

        Dim rptGraficaMotivos As ReporteGraficaMotivosInCumplimientoPorAreaySitio
        rptGraficaMotivos = Me.rvMotivos.Report
        rptGraficaMotivos.IdEstudio = Request("IdEstudio")
        rptGraficaMotivos.IdEtapa = Left(Request("Id"), 6)
        rptGraficaMotivos.IdEstudioArea = drpAreaSeleccionada.SelectedValue
        Me.rvMotivos.Visible = True

    End Sub
    ''' <summary>
    ''' Data rows get cells 7 and 10 colored from the hidden color labels and add their values to
    ''' the running sums; the footer then shows averages and levels looked up from them.
    ''' </summary>
    Protected Sub gvListaSitios_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaSitios.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblColorProteccion As Label = DirectCast(e.Row.FindControl("lblColorPE"), Label)
            Dim lblColorRiesgoResidual As Label = DirectCast(e.Row.FindControl("lblColorRR"), Label)
            ' Only the four listed color names change the cell; any other text leaves its default
            ' styling.
            Select Case lblColorProteccion.Text
                Case "rojo"
                    e.Row.Cells(7).BackColor = Color.Red
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(7).BackColor = Color.Yellow
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(7).BackColor = Color.Orange
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(7).BackColor = Color.Green
                    e.Row.Cells(7).ForeColor = Color.White
            End Select
            Select Case lblColorRiesgoResidual.Text
                Case "rojo"
                    e.Row.Cells(10).BackColor = Color.Red
                    e.Row.Cells(10).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(10).BackColor = Color.Yellow
                    e.Row.Cells(10).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(10).BackColor = Color.Orange
                    e.Row.Cells(10).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(10).BackColor = Color.Green
                    e.Row.Cells(10).ForeColor = Color.White
            End Select


            ' Values are read from the bound row through DataBinder.Eval and Convert.ToDecimal,
            ' which throws on a non-numeric value.
            TotalPEEtapa5 = TotalPEEtapa5 + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalPEEtapa6 = TotalPEEtapa6 + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idProteccionExistente"))
            TotalRREtapa6 = TotalRREtapa6 + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idRiesgoResidual"))
            TotalCumplimiento = TotalCumplimiento + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentajeCumplimiento"))
            TotalPuntaje = TotalPuntaje + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "puntajeMaximoPosible"))
            TotalFilas = TotalFilas + 1

        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            e.Row.Cells(1).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "Promedio"))

            ' The averages divide by TotalFilas, so the footer assumes at least one data row was
            ' bound first. Convert.ToInt32 rounds halves to even: compliance values 70 and 95 give
            ' 165 / 2 = 82.5, which becomes 82.
            Dim PromedioPE As Integer = Convert.ToInt32(TotalPEEtapa5 / TotalFilas)
            Dim PromedioPuntaje As Integer = Convert.ToInt32(TotalCumplimiento / TotalFilas)
            Dim PromedioMaximo As Integer = Convert.ToInt32(TotalPuntaje / TotalFilas)
            ' Both footer levels come from the same average compliance; with the 82 from the
            ' example above, both are 1.
            Dim ProtecccionCumplimiento As Int32 = CalcularPromedioProteccionExistentePruebas(PromedioPuntaje)
            Dim promedioRiesgoResidual As Integer = CalcularPromedioRiesgoResidualPruebas(PromedioPuntaje)
            Dim ConsultarTextoYcolor As DataSet
            Dim DaoEstudioAmenaza As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
            ' Text and color for the average protection value come from the company's own scale,
            ' and the first returned row is required.
            Dim DsTextoProteccionExistente As DataSet = DaoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioPE, Request("idEmpresa"))
            e.Row.Cells(2).Text = PromedioPE
            e.Row.Cells(3).Text = DsTextoProteccionExistente.Tables(0).Rows(0)("proteccionExistente")
            e.Row.Cells(4).Text = PromedioMaximo
            e.Row.Cells(5).Text = PromedioPuntaje
            e.Row.Cells(6).Text = ProtecccionCumplimiento
            ' Texts and colors for the footer's protection and residual-risk cells come from the
            ' compliance level rather than from the data row labels.
            ConsultarTextoYcolor = DaoEstudioAmenaza.ConsultarColorYTextoCumplimientoControles(ProtecccionCumplimiento)
            Select Case ConsultarTextoYcolor.Tables(0).Rows(0)("colorPE")
                Case "rojo"
                    e.Row.Cells(7).BackColor = Color.Red
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(7).BackColor = Color.Yellow
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(7).BackColor = Color.Orange
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(7).BackColor = Color.Green
                    e.Row.Cells(7).ForeColor = Color.White
            End Select

            e.Row.Cells(7).Text = ConsultarTextoYcolor.Tables(0).Rows(0)("textoPE")
            e.Row.Cells(9).Text = promedioRiesgoResidual
            Select Case ConsultarTextoYcolor.Tables(0).Rows(0)("colorRR")
                Case "rojo"
                    e.Row.Cells(10).BackColor = Color.Red
                    e.Row.Cells(10).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(10).BackColor = Color.Yellow
                    e.Row.Cells(10).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(10).BackColor = Color.Orange
                    e.Row.Cells(10).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(10).BackColor = Color.Green
                    e.Row.Cells(10).ForeColor = Color.White
            End Select
            e.Row.Cells(10).Text = ConsultarTextoYcolor.Tables(0).Rows(0)("textoRR")
            e.Row.ForeColor = Color.DarkOrange


        End If
    End Sub
    ''' <summary>
    ''' Maps an average compliance percentage to a residual-risk level in bands of 20: above 80 up
    ''' to 100 gives 1, above 60 gives 2, above 40 gives 3, above 20 gives 4, and 0 to 20 gives 5.
    ''' Thus 81 gives 1, 80 gives 2 and 20 gives 5; values below 0 or above 100 return the Integer
    ''' default 0.
    ''' </summary>
    Public Function CalcularPromedioRiesgoResidualPruebas(ByVal PromedioCumplimiento As Integer) As Integer
        Dim ResultadoRR As Integer
        If PromedioCumplimiento > 80 And PromedioCumplimiento <= 100 Then
            ResultadoRR = 1
        ElseIf PromedioCumplimiento > 60 And PromedioCumplimiento <= 80 Then
            ResultadoRR = 2
        ElseIf PromedioCumplimiento > 40 And PromedioCumplimiento <= 60 Then
            ResultadoRR = 3
        ElseIf PromedioCumplimiento > 20 And PromedioCumplimiento <= 40 Then
            ResultadoRR = 4
        ElseIf PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20 Then
            ResultadoRR = 5
        End If

        Return ResultadoRR


    End Function
    ''' <summary>
    ''' Uses the same bands as the residual-risk mapping, so for any input both functions return the
    ''' same number, including 0 outside 0 to 100.
    ''' </summary>
    Public Function CalcularPromedioProteccionExistentePruebas(ByVal PromedioCumplimiento As Integer) As Integer
        Dim idProteccionCumplimiento As Integer
        If PromedioCumplimiento > 80 And PromedioCumplimiento <= 100 Then
            idProteccionCumplimiento = 1
        ElseIf PromedioCumplimiento > 60 And PromedioCumplimiento <= 80 Then
            idProteccionCumplimiento = 2
        ElseIf PromedioCumplimiento > 40 And PromedioCumplimiento <= 60 Then
            idProteccionCumplimiento = 3
        ElseIf PromedioCumplimiento > 20 And PromedioCumplimiento <= 40 Then
            idProteccionCumplimiento = 4
        ElseIf PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20 Then
            idProteccionCumplimiento = 5
        End If

        Return idProteccionCumplimiento

    End Function

    ''' <summary>
    ''' Opens the site summary report with the same company, study, user and full id from the
    ''' request.
    ''' </summary>
    Protected Sub btnReporteResumenSitio_Click(sender As Object, e As EventArgs) Handles btnReporteResumenSitio.Click
        Response.Redirect("~/Reportes/audEtapa6/ResumenCumplimientoControlesporAreaySitio.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdEstudio=" + Request("idEstudio") & "&idUsuario=" + Request("idUsuario") & "&id=" + Request("id"))
    End Sub

    ''' <summary>
    ''' Binds the site dropdown for the selected area and stage. Both branches return to the first
    ''' view and make the first and third tabs selectable; only the second tab's availability
    ''' depends on whether the area has sites.
    ''' </summary>
    Private Sub Cargarsitio()
        Dim totalsitios As Integer = 0
        Dim DaoSitios As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim DsSitios As DataSet = DaoSitios.ConsultarSitiosporidEstudioArea(Request("idEstudio"), Left(Request("id"), 6), drpAreaSeleccionada.SelectedValue)
        ' With no sites, the dropdown is hidden but not rebound, so it keeps its earlier items and
        ' the second tab is disabled.
        If DsSitios.Tables(0).Rows.Count = 0 Then
            drpSitioSeleccionado.Visible = False
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
            mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 0
            MenuPestanas.Items(0).Selected = True


            MenuPestanas.Items(2).Selectable = True

        Else
            drpSitioSeleccionado.DataSource = DsSitios.Tables(0)
            drpSitioSeleccionado.DataTextField = "nombresitio"
            drpSitioSeleccionado.DataValueField = "idSitioSeleccionado"
            drpSitioSeleccionado.DataBind()
            drpSitioSeleccionado.Visible = True
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = True
            mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 0
            MenuPestanas.Items(0).Selected = True


            MenuPestanas.Items(2).Selectable = True

        End If

    End Sub
    ''' <summary>
    ''' Changing site reloads only the findings grid; the summary, matrix and charts depend on the
    ''' area alone.
    ''' </summary>
    Protected Sub drpSitioSeleccionado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpSitioSeleccionado.SelectedIndexChanged
        CargarHallazgos()
    End Sub
    ''' <summary>
    ''' Binds the findings of the selected site for the stage, appending each finding's
    ''' recommendations as numbered lines in its recommendations column.
    ''' </summary>
    Private Sub CargarHallazgos()
        Dim daoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim daoRecomendaciones As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsHallazgos As DataSet
        Dim DsRecomendaciones As DataSet

        Dim idEtapa As String = Left(Request("id"), 6)
        dsHallazgos = daoHallazgos.ConsultarDatosHallazgos(idEtapa, Request("idEstudio"), "", "", drpSitioSeleccionado.SelectedValue, "", "", "")

        For Each renglon As DataRow In dsHallazgos.Tables(0).Rows
            DsRecomendaciones = daoRecomendaciones.ConsultarrecomendacionesHallazgos(renglon("idHallazgo"), "")
            Dim contador As Integer = 1
            For Each renglonrecomendaciones As DataRow In DsRecomendaciones.Tables(0).Rows
                ' Numbering restarts at 1 for each finding; two recommendations A and B add a line
                ' break and "1) A", then a line break and "2) B" after the existing text.
                renglon("recomendaciones") = renglon("recomendaciones") & vbNewLine & contador & ") " & renglonrecomendaciones("detalle")
                contador = contador + 1
            Next
        Next
        gvListaHallazgos.DataSource = dsHallazgos
        gvListaHallazgos.DataBind()
        gvListaHallazgos.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the reasons-by-site matrix for the selected area, or disables the third tab when the
    ''' area has no noncompliance reasons. The DataTable holds the reason id, the description, one
    ''' column per site and two unnamed trailing columns, plus one row per reason followed by a
    ''' totals row and a percentage row.
    ''' </summary>
    Private Sub CrearMatriz()
        Dim DaoMotivosIncumplimiento As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim DaoMotivosSitioIncumplimiento As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim DsMotivosIncumplimiento As DataSet = DaoMotivosIncumplimiento.ConsultarMotivosporArea(Request("idEstudio"), Left(Request("id"), 6), drpAreaSeleccionada.SelectedValue)
        If DsMotivosIncumplimiento.Tables(0).Rows.Count > 0 Then
            Dim dsSitiosConMotivo As DataSet = DaoMotivosIncumplimiento.ConsultarSitiosConMotivosporArea(Request("idEstudio"), Left(Request("id"), 6), drpAreaSeleccionada.SelectedValue)
            Dim dt As DataTable = New DataTable()
            Dim tipoInt32 As Type = Type.GetType("System.Int32")
            Dim tipoString As Type = Type.GetType("System.String")

            ' Definir las columnas con su tipo de datos
            Dim idMotivo As String = " "
            ' The first two column names are one and two spaces so they stay distinct while the
            ' header texts are replaced with localized captions after binding.
            Dim descripcionMotivo As String = "  "
            Dim columnaVecesTotal As String = "  "
            dt.Columns.Add(idMotivo, tipoInt32)
            dt.Columns.Add(descripcionMotivo, tipoString)
            Dim Cont As Integer = 0
            For Each renglonSitio As DataRow In dsSitiosConMotivo.Tables(0).Rows
                dt.Columns.Add(renglonSitio("idSitio"), tipoString)
            Next
            ' With three sites the columns are 0 to 6, so the row-total column is 5 and the
            ' percentage column is 6; header cells are addressed by the same positions as the
            ' table columns.
            Dim TotalControles As Integer = dsSitiosConMotivo.Tables(0).Rows.Count + 2
            ' Columns added without a name get automatic names from the DataTable and stay empty
            ' until the summing methods fill them.
            dt.Columns.Add()
            Dim TotalSitios As Integer = dsSitiosConMotivo.Tables(0).Rows.Count + 3
            dt.Columns.Add()
            Dim motivo As DataRow
            For Each renglonMotivo As DataRow In DsMotivosIncumplimiento.Tables(0).Rows
                motivo = dt.NewRow()
                motivo(idMotivo) = renglonMotivo("idMotivoIoNC")
                motivo(descripcionMotivo) = renglonMotivo("Motivo")
                dt.Rows.Add(motivo)
            Next
            Dim NumerosDeMotivos As Integer = DsMotivosIncumplimiento.Tables(0).Rows.Count + 2
            Dim vecesTotal As DataRow = dt.NewRow()
            ' The totals and percentage rows have no reason id, so their first cell renders as
            ' "&nbsp;", and the loop below uses that to skip them.
            vecesTotal(descripcionMotivo) = String.Format(Me.GetGlobalResourceObject("Idioma", "Totales"))
            dt.Rows.Add(vecesTotal)
            Dim NumerosDeMotivosPorcentaje As Integer = DsMotivosIncumplimiento.Tables(0).Rows.Count + 3
            Dim porcentajeRow As DataRow = dt.NewRow()
            porcentajeRow(descripcionMotivo) = String.Format(Me.GetGlobalResourceObject("Idioma", "porcentajeSitios"))
            dt.Rows.Add(porcentajeRow)

            'Asignar el DataTable como origen de datos del GridView
            gvMatriz.DataSource = dt
            gvMatriz.DataBind()
            gvMatriz.HeaderRow.Cells(0).Visible = True

            'Cambiar el texto de la columna
            gvMatriz.HeaderRow.Cells(0).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblid"))
            gvMatriz.HeaderRow.Cells(1).Visible = True
            gvMatriz.HeaderRow.Cells(1).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMotivosIncumplimiento"))
            gvMatriz.HeaderRow.Cells(TotalControles).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "TotalVecesArea"))
            gvMatriz.HeaderRow.Cells(TotalControles).Visible = True
            gvMatriz.HeaderRow.Cells(TotalSitios).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "porcentajeMotivos"))
            gvMatriz.HeaderRow.Cells(TotalSitios).Visible = True
            gvMatriz.Width = Web.UI.WebControls.Unit.Parse("650")


            Dim curColIndex As Integer
            For Each renglon As GridViewRow In gvMatriz.Rows
                'Checks if current row is data row.
                If renglon.RowType = DataControlRowType.DataRow Then
                    renglon.Cells(0).Visible = True
                    renglon.Cells(0).Font.Bold = True
                    renglon.Cells(1).Font.Bold = True
                    Dim SumaIC As Decimal = 0
                    For curColIndex = 2 To renglon.Cells.Count - 3

                        If renglon.Cells(0).Text <> "&nbsp;" Then

                            Dim currentCell As TableCell = renglon.Cells(curColIndex)


                            Dim ControlIC As New Web.UI.WebControls.TextBox
                            ControlIC.Width = 45
                            ControlIC.Height = 17
                            ControlIC.TextMode = Web.UI.WebControls.TextBoxMode.SingleLine
                            currentCell.Controls.Add(ControlIC)

                            Dim idSitio As New Web.UI.WebControls.Label
                            ' Site column n maps to site row n - 2 of dsSitiosConMotivo, matching
                            ' the order in which the site columns were added.
                            idSitio.Text = dsSitiosConMotivo.Tables(0).Rows(curColIndex - 2)("idSitio")
                            Dim idEstudioAreaSitio As New Web.UI.WebControls.Label
                            idEstudioAreaSitio.Text = dsSitiosConMotivo.Tables(0).Rows(curColIndex - 2)("idSitioSeleccionado")
                            Dim Nombresitio As New Web.UI.WebControls.Label
                            Nombresitio.Text = dsSitiosConMotivo.Tables(0).Rows(curColIndex - 2)("nombreSitio")
                            idSitio.Visible = False
                            currentCell.Controls.Add(idSitio)
                            ' The header tooltip gives the site's name, since the column caption
                            ' is only the site id.
                            gvMatriz.HeaderRow.Cells(curColIndex).ToolTip = Nombresitio.Text

                            ' Counts how often this reason occurs at this site in the area,
                            ' passing the reason id taken from the row's first cell.
                            Dim CantidadControlesporSitioIncumplimiento As DataSet = DaoMotivosSitioIncumplimiento.CantidadMotivosporSitioyAmenaza(Request("idEstudio"), Left(Request("id"), 6), idEstudioAreaSitio.Text, "", drpAreaSeleccionada.SelectedValue, renglon.Cells(0).Text)
                            Dim ValorTexto As String = ""
                            For Each renglonTematica As DataRow In CantidadControlesporSitioIncumplimiento.Tables(0).Rows

                                ' With several result rows, the cell shows the last row's value
                                ' rounded to two decimals.
                                ValorTexto = Math.Round(renglonTematica("numeroveces"), 2)

                                SumaIC = SumaIC + Convert.ToInt32(ValorTexto)


                            Next
                            ' A site with no result rows shows 0, so every site cell of a reason
                            ' row is numeric for the summing methods.
                            If ValorTexto = "" Then
                                ValorTexto = 0
                            End If

                            ControlIC.Text = ValorTexto
                            ControlIC.ReadOnly = True
                            ControlIC.Font.Size = 10
                            Dim CONTROLVALUE = New Web.UI.WebControls.TextBox
                            CONTROLVALUE.Text = Math.Round(SumaIC, 2)
                            ' Setting a table cell's Text replaces its child controls with the
                            ' plain value, and the summing methods below parse exactly that Text.
                            currentCell.Text = ValorTexto

                        End If

                    Next

                    curColIndex = 2


                End If
            Next
            ' Order matters: row totals go to the second-to-last column, column totals to the
            ' totals row, the grand total into the totals row's row-total cell, and both
            ' percentage methods divide by that grand total, so they must run last.
            SumaPorMotivo()
            SumaPorSitio()
            SumaTotalporFilaoColumna()
            PorcentajeporSitio()
            PorcentajeporMotivo()
            MenuPestanas.Items(2).Enabled = True
            MenuPestanas.Items(2).Selectable = True
        Else
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(2).Selectable = False

        End If


    End Sub
    ''' <summary>
    ''' Sums the site cells of every row into the second-to-last column; after the For loop the
    ''' index equals Count - 2, which is where the total is written. Site cells 1, 0 and 2 give 3.
    ''' </summary>
    Private Sub SumaPorMotivo()
        Dim curColIndex As Integer
        For Each renglon As GridViewRow In gvMatriz.Rows
            Dim TotalIC As Decimal = 0

            For curColIndex = 2 To renglon.Cells.Count - 3
                If renglon.Cells(curColIndex).Text <> "&nbsp;" Then
                    Dim CeldaValor As Decimal = CDec(renglon.Cells(curColIndex).Text)
                    If CeldaValor <> 0 Then
                        TotalIC = TotalIC + CeldaValor
                    End If
                End If

            Next
            renglon.Cells(curColIndex).Text = TotalIC
            renglon.Cells(curColIndex).ForeColor = Color.DarkOrange
            renglon.Cells(curColIndex).Font.Bold = True


        Next
        ' Clears the row-total cells of the totals and percentage rows, which got 0 because their
        ' site cells still held "&nbsp;".
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""

    End Sub
    ''' <summary>
    ''' Sums each site column over the reason rows only, stopping before the last two rows; after
    ''' the inner loop the row index points at the totals row, where the sum is written in red.
    ''' </summary>
    Private Sub SumaPorSitio()
        Dim SumaColumna As Decimal = 0
        Dim LimitColumn As Integer = gvMatriz.Rows(0).Cells.Count - 3
        Dim rowTotals(LimitColumn) As Decimal
        Dim curRowIndex As Integer
        For curColIndex As Integer = 2 To LimitColumn
            Dim columnTotal As Decimal = 0
            For curRowIndex = 0 To gvMatriz.Rows.Count - 3
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text <> "&nbsp;" Then
                        Dim CeldaValor As Decimal = CDec(gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text)
                        columnTotal += CeldaValor
                    End If
                End If
            Next
            gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text = columnTotal
            gvMatriz.Rows(curRowIndex).Cells(curColIndex).ForeColor = Color.Red

        Next
    End Sub
    ''' <summary>
    ''' Walks every column from 2 to the row-total column, writing each column's sum over the reason
    ''' rows into the same totals-row cell, so only the last pass, the sum of the row totals,
    ''' remains as the grand total. With row totals 3 and 5 it holds 8.
    ''' </summary>
    Private Sub SumaTotalporFilaoColumna()
        Dim SumaColumna As Decimal = 0
        Dim LimitColumn As Integer = gvMatriz.Rows(0).Cells.Count - 2
        Dim curRowIndex As Integer
        For curColIndex As Integer = 2 To LimitColumn

            Dim columnTotal As Decimal = 0
            For curRowIndex = 0 To gvMatriz.Rows.Count - 3

                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text <> "&nbsp;" Then
                        Dim CeldaValor As Decimal = CDec(gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text)
                        columnTotal += CeldaValor
                    End If
                End If
            Next
            gvMatriz.Rows(curRowIndex).Cells(LimitColumn).Text = columnTotal
            gvMatriz.Rows(curRowIndex).Cells(LimitColumn).ForeColor = Color.DarkOrange
            gvMatriz.Rows(curRowIndex).Cells(LimitColumn).Font.Bold = True
            SumaColumna = SumaColumna + columnTotal
            gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(curColIndex).ForeColor = Color.DarkOrange
            gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(curColIndex).Font.Bold = True

        Next
        ' The totals row's percentage cell and the percentage row's row-total cell are set to 100,
        ' as each full total is 100 percent of itself.
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).ForeColor = Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Font.Bold = True
    End Sub
    ''' <summary>
    ''' Rewrites the site column totals and puts each one's share of the grand total in the
    ''' percentage row, rounded to two decimals: a column total of 2 with a grand total of 8 gives
    ''' 25.
    ''' </summary>
    Private Sub PorcentajeporSitio()
        Dim SumaColumna As Decimal = 0
        Dim LimitColumn As Integer = gvMatriz.Rows(0).Cells.Count - 3
        Dim rowTotals(LimitColumn) As Decimal
        Dim curRowIndex As Integer
        For curColIndex As Integer = 2 To LimitColumn
            Dim columnTotal As Decimal = 0
            For curRowIndex = 0 To gvMatriz.Rows.Count - 3

                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text <> "&nbsp;" Then
                        Dim CeldaValor As Decimal = CDec(gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text)
                        columnTotal += CeldaValor
                    End If

                End If

            Next
            gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text = columnTotal
            gvMatriz.Rows(curRowIndex).Cells(curColIndex).ForeColor = Color.Red
            gvMatriz.Rows(curRowIndex + 1).Cells(curColIndex).Text = Math.Round((Convert.ToDouble(columnTotal * 100) / gvMatriz.Rows(curRowIndex).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2)
            gvMatriz.Rows(curRowIndex + 1).Cells(curColIndex).ForeColor = Color.Red

        Next
    End Sub
    ''' <summary>
    ''' For each reason row, divides the sum of its site cells by the grand total into the last
    ''' column, rounded to two decimals: 3 out of 8 gives 37.5. A grand total of 0 writes 0 instead
    ''' of dividing.
    ''' </summary>
    Private Sub PorcentajeporMotivo()
        Dim filatotales As Decimal
        For curRowIndex As Integer = 0 To gvMatriz.Rows.Count - 3
            Dim SumaRow As Decimal = 0
            For curColIndex As Integer = 2 To (gvMatriz.Rows(0).Cells.Count - 3)

                If gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text <> "&nbsp;" Then
                    Dim CeldaValor As Decimal = CDec(gvMatriz.Rows(curRowIndex).Cells(curColIndex).Text)
                    If CeldaValor <> 0 Then
                        SumaRow = SumaRow + CeldaValor

                    End If
                End If
            Next
            Dim totalGeneral As Decimal = CDec(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text)
            gvMatriz.Rows(curRowIndex).Cells(gvMatriz.Rows(curRowIndex).Cells.Count - 1).Text = If(totalGeneral = 0, 0D, Math.Round(((SumaRow * 100) / totalGeneral), 2))

            gvMatriz.Rows(curRowIndex).Cells(gvMatriz.Rows(curRowIndex).Cells.Count - 1).ForeColor = Color.Red
            filatotales = filatotales + SumaRow

        Next
    End Sub

    ''' <summary>
    ''' Opens the findings report with the same company, study, user and full id from the request.
    ''' </summary>
    Protected Sub btnReporteHallazgos_Click(sender As Object, e As EventArgs) Handles btnReporteHallazgos.Click
        Response.Redirect("~/Reportes/audEtapa6/HallazgosPruebasCumplimiento.aspx?idEmpresa=" & Request("idEmpresa") + "&idEstudio=" & Request("idEstudio") & "&idUsuario=" + Request("idUsuario") & "&id=" + Request("id"))
    End Sub

End Class
