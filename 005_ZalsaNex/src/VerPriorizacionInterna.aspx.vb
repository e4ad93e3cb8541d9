' Shows internal audit prioritization for one company and fiscal period: a matrix of audit jobs
' against risk categories, percentage shares per job and per category, drill-down lists for one
' chosen job or one chosen category, and four Telerik report charts. Company, period, planning
' flag and user come from the query string and are passed on to every data query, chart and
' redirect. The matrix is computed inside the gvMatriz cells: CrearMatriz writes the raw values,
' then SumaImpactos, TotalesPoFila, PonderacionClasesRiesgo, PonderacionFactorRiesgo,
' Rankingporcolumna and RankingPorFila each read cells written by earlier steps, so they must run
' in that order on a freshly built grid. Page_Load rebinds the summary grids and chart parameters
' on every request, the audit-type change rebuilds everything, and the job or category dropdowns
' refresh only their own list and chart.
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls
Imports Telerik.Reporting

Public Class VerPriorizacionInterna
    Inherits BasePage

#Region "Variables"
    ''' <summary>
    ''' Company id copied from lblIdEmpresa on every load, so event handlers that run after
    ''' Page_Load can use it on postbacks. On the first request it is still 0 when
    ''' CargarTipoAuditorias passes it to CrearMatriz, which reads the company from the query string
    ''' for its queries.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim numeroFilas As Integer
    Dim numeroColumnas As Integer
    Dim IdTrabajoAuditoriaimpacto As Integer
#End Region

    ''' <summary>
    ''' Switches MultiView1 to the view whose index is the clicked item's Value. The clicked tab is
    ''' made unselectable when its value is 0 or 1 and every other tab is made selectable again, so
    ''' only the active tab is locked; the comparisons with e.Item.Value convert the string to a
    ''' number implicitly.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        MultiView1.ActiveViewIndex = Int32.Parse(e.Item.Value)
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Styling, master menu, breadcrumb and the audit-type dropdown are set up only on the
        ' first request; the dropdown and labels then keep their state across postbacks.
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            ' The master page menu and breadcrumb get the same query string (company, planning
            ' flag 1, period, user), so their links keep the current context.
            CType(Master, EncabezadoAudap).CargarMenuPlaneacionAnualInternas("040202", 8, "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"), Request("PeriodoFiscal"), Request("IdEmpresa"))
            CType(Master, EncabezadoAudap).RutaPagina("0402020203", "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            ' Without IdEmpresa nothing is bound. CargarTipoAuditorias must run first because
            ' every later query reads drpTipoAuditoria.SelectedValue, which after the first
            ' DataBind is the first listed audit type.
            If Not IsNothing(Request("IdEmpresa")) Then
                CargarTipoAuditorias()
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                idEmpresa = lblIdEmpresa.Text
                ' Order matters: LlenarTrabajosAuditoriaEspecifico binds drpTrabajosAuditoria
                ' before LlenarCategoriasdeTrabajosAuditoriaEspecifico reads it, and
                ' LlenarCategoriasEspecifico binds drpCategoriaRiesgoEspecifico before
                ' LlenarTrabajosdeCategoriaEspecifico reads it.
                LlenarTrabajosAuditoriaEspecifico()
                LlenarCategoriasdeTrabajosAuditoriaEspecifico()
                LlenarCategoriasEspecifico()
                LlenarTrabajosdeCategoriaEspecifico()
            End If
        End If
        ' Everything from here runs on every request, postbacks included. Posted dropdown values
        ' are loaded before Load, so the grids and charts below already follow a new selection
        ' before any SelectedIndexChanged handler runs.
        CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
        ' The label keeps the company id in view state, so the field is refilled on postbacks
        ' without reading the query string.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        LlenarTrabajosAuditoria()
        LlenarCategoriasRiesgo()
        Dim AccionTiposAuditoria As IaudPlaneacionAuditoria
        AccionTiposAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' Only the first returned audit type is used for the chart title, so the query is expected
        ' to return at least one row for the selected id.
        Dim Listatipo As DsTiposAuditoria = AccionTiposAuditoria.ConsultarTiposAuditoria(drpTipoAuditoria.SelectedValue)

        lblGrafica1.Text = String.Format(GetGlobalResourceObject("idioma", "lblEspoRiesgoGraf")) & " " & Listatipo.TipoAuditoria(0).NombreAuditoria
        lblGrafica1.Visible = True

        ' Each chart's report object gets company, audit type and fiscal year from the current
        ' request; query string keys are looked up case-insensitively, so IdEmpresa and idEmpresa
        ' read the same value.
        Dim reportMPA As ReporteGraficaExpoRiesgoEmpresaporTrabajo = rvFactoresNivSegMPA.Report
        reportMPA.IdEmpresa = Request("IdEmpresa")
        reportMPA.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportMPA.AnnoFiscal = Request("periodoFiscal")
        rvFactoresNivSegMPA.Visible = True

        Dim reportMPAC As ReporteGraficaExpoRiesgoEmpresaporCategoria = rvFactoresNivSegCategoria.Report
        reportMPAC.IdEmpresa = Request("IdEmpresa")
        reportMPAC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportMPAC.AnnoFiscal = Request("periodoFiscal")
        rvFactoresNivSegCategoria.Visible = True

        ' The job chart also takes the job selected in drpTrabajosAuditoria.
        Dim reportTPT As ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico = rvGraficaTrabajosEspecificos.Report
        reportTPT.IdEmpresa = Request("IdEmpresa")
        reportTPT.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportTPT.AnnoFiscal = Request("periodoFiscal")
        reportTPT.IdTrabajoAuditoria = drpTrabajosAuditoria.SelectedValue
        rvGraficaTrabajosEspecificos.Visible = True

        ' The category chart has its job parameter fixed at 0, and only IdCategoriaRiesgo follows
        ' a dropdown, drpCategoriaRiesgoEspecifico.
        Dim reportTPC As ReporteGraficaResultadosExpoARiesgosTrabajoEspecifico = rvGraficaCategoriasEspecificos.Report
        reportTPC.IdEmpresa = Request("IdEmpresa")
        reportTPC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportTPC.AnnoFiscal = Request("periodoFiscal")
        reportTPC.IdTrabajoAuditoria = 0
        reportTPC.IdCategoriaRiesgo = drpCategoriaRiesgoEspecifico.SelectedValue
        rvGraficaCategoriasEspecificos.Visible = True

    End Sub
    ''' <summary>
    ''' Binds gvListaTrabajos with each job's total turned into a percentage share of the sum of all
    ''' totals. Compute sums the total column, which the loop never changes, so every row divides by
    ''' the same sum: totals 3 and 1 give sum 4 and shares 75 and 25.
    ''' </summary>
    Private Sub LlenarTrabajosAuditoria()
        Dim audDaoHistoricoExpoARiesgosFactor As New audDaoHistoricoExpoARiesgosFactor
        Dim ListaTrabajo As DsHistoricoPlan = audDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajo(drpTipoAuditoria.SelectedValue, Request("periodoFiscal"), Request("idEmpresa"))
        For Each Valores As DsHistoricoPlan.TblHistoricoPlanRow In ListaTrabajo.TblHistoricoPlan
            ' The sum is first stored in ponderacion, converted from text on assignment, and the
            ' next line replaces it with the row's share.
            Valores.ponderacion = ListaTrabajo.TblHistoricoPlan.Compute("sum(total)", "").ToString
            Valores.ponderacion = Valores.total * 100 / Valores.ponderacion
        Next
        gvListaTrabajos.DataSource = ListaTrabajo
        gvListaTrabajos.DataBind()
        gvListaTrabajos.Visible = True
    End Sub
    ''' <summary>
    ''' Same share calculation as LlenarTrabajosAuditoria, on rows grouped by risk category for the
    ''' selected audit type: totals 2, 2 and 4 give 25, 25 and 50.
    ''' </summary>
    Private Sub LlenarCategoriasRiesgo()
        Dim audDaoHistoricoExpoARiesgosFactor As New audDaoHistoricoExpoARiesgosFactor
        Dim ListaTrabajo As DsHistoricoPlan = audDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajoycategoria(drpTipoAuditoria.SelectedValue, 0, 0, Request("periodoFiscal"), Request("idEmpresa"))
        For Each Valores As DsHistoricoPlan.TblHistoricoPlanRow In ListaTrabajo.TblHistoricoPlan
            Valores.ponderacion = ListaTrabajo.TblHistoricoPlan.Compute("sum(total)", "").ToString
            Valores.ponderacion = Valores.total * 100 / Valores.ponderacion
        Next
        gvListaCategorias.DataSource = ListaTrabajo
        gvListaCategorias.DataBind()
        gvListaCategorias.Visible = True
    End Sub
    ''' <summary>
    ''' Fills drpTrabajosAuditoria with the jobs selected for the plan of the current audit type,
    ''' company and period; the job drill-down grid and chart read its selected value afterwards.
    ''' </summary>
    Private Sub LlenarTrabajosAuditoriaEspecifico()
        Dim AccionesAudPlaneacion As IaudPlaneacionAuditoria
        AccionesAudPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim audDaoTrabajoAuditoria As New audDaoTrabajoAuditoria
        Dim ListaTrabajos As DsTrabajosAuditoria = audDaoTrabajoAuditoria.ConsultarTrabajosAuditoriaseleccionadosparaplan(drpTipoAuditoria.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"))
        drpTrabajosAuditoria.DataSource = ListaTrabajos
        drpTrabajosAuditoria.DataTextField = ListaTrabajos.TblTrabajosAuditoria.NombreTrabajoAuditoriaColumn.ColumnName
        drpTrabajosAuditoria.DataValueField = ListaTrabajos.TblTrabajosAuditoria.idTrabajoAuditoriaColumn.ColumnName
        drpTrabajosAuditoria.DataBind()
    End Sub
    ''' <summary>
    ''' Fills drpCategoriaRiesgoEspecifico from the same category query that CrearMatriz uses for
    ''' the matrix columns, keyed by company, period and the planning flag from the query string.
    ''' </summary>
    Private Sub LlenarCategoriasEspecifico()
        Dim audDaoModeloRiesgo As New audDaoModeloRiesgo
        Dim dsCategoria As DsCategoriaRiesgo = audDaoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        drpCategoriaRiesgoEspecifico.DataSource = dsCategoria
        drpCategoriaRiesgoEspecifico.DataTextField = dsCategoria.TblCategoriaRiesgo.descripcionCategoriaColumn.ColumnName
        drpCategoriaRiesgoEspecifico.DataValueField = dsCategoria.TblCategoriaRiesgo.idCategoriaRiesgoColumn.ColumnName
        drpCategoriaRiesgoEspecifico.DataBind()
    End Sub
    ''' <summary>
    ''' Binds gvCategoriasEspecifico with the exposure results per category for the selected job,
    ''' each category's impact shown as a percentage of the summed impact. Compute runs once per row
    ''' but returns the same sum each time because impacto is not changed: impacts 1 and 3 give 25
    ''' and 75.
    ''' </summary>
    Private Sub LlenarCategoriasdeTrabajosAuditoriaEspecifico()
        Dim AccionesAudPlaneacion As IaudPlaneacionAuditoria
        AccionesAudPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ListaExposicion As DsResultadosExpoRiesgos = AccionesAudPlaneacion.ConsultarResultadosExpoARiesgosCategoria(drpTrabajosAuditoria.SelectedValue, drpTipoAuditoria.SelectedValue, Request("periodoFiscal"), Request("idEmpresa"))
        For Each Valores As DsResultadosExpoRiesgos.TblResultadosExpoARiesgosRow In ListaExposicion.TblResultadosExpoARiesgos
            Valores.ponderacion = Valores.impacto * 100 / CDec(ListaExposicion.TblResultadosExpoARiesgos.Compute("sum(impacto)", "").ToString)
        Next
        gvCategoriasEspecifico.DataSource = ListaExposicion
        gvCategoriasEspecifico.DataBind()
        gvCategoriasEspecifico.Visible = True
    End Sub
    ''' <summary>
    ''' Binds gvListaTrabajosEspecifico with each job's value for the selected category. Here
    ''' ponderacion is the total rounded to an integer, not a share; CInt rounds halves to the even
    ''' neighbour, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Sub LlenarTrabajosdeCategoriaEspecifico()
        Dim audDaoHistoricoExpoARiesgosFactor As New audDaoHistoricoExpoARiesgosFactor
        Dim ListaTrabajo As DsHistoricoPlan = audDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizEspecificoPlanAnualporcategoriaRiesgo(drpTipoAuditoria.SelectedValue, drpCategoriaRiesgoEspecifico.SelectedValue, 0, Request("periodoFiscal"), Request("idEmpresa"))
        For Each Valores As DsHistoricoPlan.TblHistoricoPlanRow In ListaTrabajo.TblHistoricoPlan
            Valores.ponderacion = CInt(Valores.total)
        Next
        gvListaTrabajosEspecifico.DataSource = ListaTrabajo
        gvListaTrabajosEspecifico.DataBind()
        gvListaTrabajosEspecifico.Visible = True
    End Sub
    ''' <summary>
    ''' Fills the audit-type dropdown and then refreshes everything that depends on it: title label,
    ''' detail lists, chart parameters, and last the matrix build with its six calculation steps. In
    ''' the shown code it is called only from Page_Load on the first request.
    ''' </summary>
    Protected Sub CargarTipoAuditorias()

        Dim audTipoAuditoria As New audDaoTipoAuditoria
        Dim dtsTipoAuditoria As DsTiposAuditoria = audTipoAuditoria.ConsultarTipoAuditoriaPlaneacionInternas(Request("idEmpresa"), Request("periodoFiscal"))

        ' Each display name is rewritten as id-name in the dataset before binding, so id 7 with
        ' name Name shows as 7-Name, while the value field stays the bare id.
        For Each dr As DataRow In dtsTipoAuditoria.Tables(0).Rows
            dr("nombreAuditoria") = dr("idTipoAuditoria") & "-" & dr("nombreAuditoria")
        Next

        drpTipoAuditoria.DataSource = dtsTipoAuditoria
        drpTipoAuditoria.DataTextField = dtsTipoAuditoria.TipoAuditoria.NombreAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = dtsTipoAuditoria.TipoAuditoria.idTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataBind()

        Dim AccionTiposAuditoria As IaudPlaneacionAuditoria
        AccionTiposAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Listatipo As DsTiposAuditoria = AccionTiposAuditoria.ConsultarTiposAuditoria(drpTipoAuditoria.SelectedValue)

        lblGrafica1.Text = String.Format(GetGlobalResourceObject("idioma", "lblEspoRiesgoGraf")) & " " & Listatipo.TipoAuditoria(0).NombreAuditoria
        lblGrafica1.Visible = True
        ' Same dependency order as in Page_Load: each dropdown is bound before the grid that reads
        ' its selection.
        LlenarTrabajosAuditoriaEspecifico()
        LlenarCategoriasdeTrabajosAuditoriaEspecifico()
        LlenarCategoriasEspecifico()
        LlenarTrabajosdeCategoriaEspecifico()

        Dim reportMPA As ReporteGraficaExpoRiesgoEmpresaporTrabajo = rvFactoresNivSegMPA.Report
        reportMPA.IdEmpresa = Request("IdEmpresa")
        reportMPA.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportMPA.AnnoFiscal = Request("periodoFiscal")
        rvFactoresNivSegMPA.Visible = True

        Dim reportMPAC As ReporteGraficaExpoRiesgoEmpresaporCategoria = rvFactoresNivSegCategoria.Report
        reportMPAC.IdEmpresa = Request("IdEmpresa")
        reportMPAC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportMPAC.AnnoFiscal = Request("periodoFiscal")
        rvFactoresNivSegCategoria.Visible = True

        Dim reportTPT As ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico = rvGraficaTrabajosEspecificos.Report
        reportTPT.IdEmpresa = Request("IdEmpresa")
        reportTPT.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportTPT.AnnoFiscal = Request("periodoFiscal")
        reportTPT.IdTrabajoAuditoria = drpTrabajosAuditoria.SelectedValue
        rvGraficaTrabajosEspecificos.Visible = True

        Dim reportTPC As ReporteGraficaResultadosExpoARiesgosTrabajoEspecifico = rvGraficaCategoriasEspecificos.Report
        reportTPC.IdEmpresa = Request("IdEmpresa")
        reportTPC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportTPC.AnnoFiscal = Request("periodoFiscal")
        reportTPC.IdTrabajoAuditoria = 0
        reportTPC.IdCategoriaRiesgo = drpCategoriaRiesgoEspecifico.SelectedValue
        rvGraficaCategoriasEspecificos.Visible = True
        ' CrearMatriz rebuilds gvMatriz with blank summary and ranking cells. Each following step
        ' reads cells written by the one before: row totals, grand total, category sums and
        ' shares, job shares, then the two rankings.
        CrearMatriz(idEmpresa)
        SumaImpactos()
        TotalesPoFila()
        PonderacionClasesRiesgo()
        PonderacionFactorRiesgo()
        Rankingporcolumna()
        RankingPorFila()
    End Sub
    ''' <summary>
    ''' Rebuilds the matrix, title, drill-down lists, charts and summary grids for the newly
    ''' selected audit type; the empty-value check skips all of it when the dropdown has no
    ''' selection.
    ''' </summary>
    Protected Sub drpTipoAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        If drpTipoAuditoria.SelectedValue <> "" Then
            ' CrearMatriz has to come before SumaImpactos and the other steps, since the rankings
            ' only fill cells that are still blank in a freshly bound grid.
            CrearMatriz(idEmpresa)
            Dim AccionTiposAuditoria As IaudPlaneacionAuditoria
            AccionTiposAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            Dim Listatipo As DsTiposAuditoria = AccionTiposAuditoria.ConsultarTiposAuditoria(drpTipoAuditoria.SelectedValue)

            lblGrafica1.Text = String.Format(GetGlobalResourceObject("idioma", "lblEspoRiesgoGraf")) & " " & Listatipo.TipoAuditoria(0).NombreAuditoria
            lblGrafica1.Visible = True
            LlenarTrabajosAuditoriaEspecifico()
            LlenarCategoriasdeTrabajosAuditoriaEspecifico()
            LlenarCategoriasEspecifico()
            LlenarTrabajosdeCategoriaEspecifico()


            Dim reportMPA As ReporteGraficaExpoRiesgoEmpresaporTrabajo = rvFactoresNivSegMPA.Report
            reportMPA.IdEmpresa = Request("IdEmpresa")
            reportMPA.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
            reportMPA.AnnoFiscal = Request("periodoFiscal")
            rvFactoresNivSegMPA.Visible = True

            Dim reportMPAC As ReporteGraficaExpoRiesgoEmpresaporCategoria = rvFactoresNivSegCategoria.Report
            reportMPAC.IdEmpresa = Request("IdEmpresa")
            reportMPAC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
            reportMPAC.AnnoFiscal = Request("periodoFiscal")
            rvFactoresNivSegCategoria.Visible = True

            ' Same calculation chain as in CargarTipoAuditorias, on the grid rebuilt at the start
            ' of this handler.
            SumaImpactos()
            TotalesPoFila()
            PonderacionClasesRiesgo()
            PonderacionFactorRiesgo()
            Rankingporcolumna()
            RankingPorFila()
            LlenarTrabajosAuditoria()
            LlenarCategoriasRiesgo()

            Dim reportTPT As ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico = rvGraficaTrabajosEspecificos.Report
            reportTPT.IdEmpresa = Request("IdEmpresa")
            reportTPT.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
            reportTPT.AnnoFiscal = Request("periodoFiscal")
            reportTPT.IdTrabajoAuditoria = drpTrabajosAuditoria.SelectedValue
            rvGraficaTrabajosEspecificos.Visible = True

            Dim reportTPC As ReporteGraficaResultadosExpoARiesgosTrabajoEspecifico = rvGraficaCategoriasEspecificos.Report
            reportTPC.IdEmpresa = Request("IdEmpresa")
            reportTPC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
            reportTPC.AnnoFiscal = Request("periodoFiscal")
            reportTPC.IdTrabajoAuditoria = 0
            reportTPC.IdCategoriaRiesgo = drpCategoriaRiesgoEspecifico.SelectedValue
            rvGraficaCategoriasEspecificos.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Writes each grid row's total over the category columns (2 to Cells.Count-4) into the total
    ''' impact column, in dark orange bold. Blank cells ("&amp;nbsp;") and zeros are skipped; any
    ''' other cell text is converted to Decimal.
    ''' </summary>
    Private Sub SumaImpactos()
        Dim c As Integer
        Dim gridtotFil As Decimal
        Dim totColum As Decimal
        Dim valImp As Decimal

        For Each row As GridViewRow In gvMatriz.Rows
            totColum = 0
            For c = 2 To row.Cells.Count - 4
                If row.Cells(c).Text <> "&nbsp;" Then
                    valImp = row.Cells(c).Text
                    If valImp <> 0 Then
                        totColum = totColum + valImp
                    End If
                End If
            Next
            ' Once the For loop ends, c equals row.Cells.Count - 3, the total impact column, so
            ' each row total lands there. Summary rows still hold "&nbsp;" in their category cells
            ' and get 0 here. Example: category values 4, 0 and 2.5 give 6.5.
            row.Cells(c).Text = totColum
            row.Cells(c).ForeColor = System.Drawing.Color.DarkOrange
            row.Cells(c).Font.Bold = True
            gridtotFil = gridtotFil + totColum
        Next
    End Sub
    ''' <summary>
    ''' Fills the sum row, the first row after the job rows, with the grand total of all job totals
    ''' and sets the fixed 100 cells of the summary area.
    ''' </summary>
    Private Sub TotalesPoFila()
        Dim c As Integer 'numero columna
        Dim cc As Integer 'numero de fila
        Dim griTotCol As Decimal
        Dim fil As Decimal
        Dim col As Decimal
        griTotCol = 0

        ' Index of the total impact column: with N categories each row has N+5 cells, so this is
        ' N+2.
        Dim NumeroColumna As Integer = gvMatriz.Rows(0).Cells.Count - 3

        For c = 2 To NumeroColumna
            fil = 0
            ' Job rows run from 0 to Rows.Count-4. When the loop ends, cc equals Rows.Count-3, the
            ' sum row, which the writes below target.
            For cc = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(cc).Cells(c).Text <> "&nbsp;" Then
                        col = gvMatriz.Rows(cc).Cells(c).Text
                        fil = fil + col
                    End If
                End If
            Next
            ' Every pass writes into the same cell, column NumeroColumna, so the value left is the
            ' one from the last pass, c = NumeroColumna, the sum of the job rows' totals; job
            ' totals 6.5 and 3.5 leave 10.
            gvMatriz.Rows(cc).Cells(NumeroColumna).Text = fil
            gvMatriz.Rows(cc).Cells(NumeroColumna).ForeColor = System.Drawing.Color.DarkOrange
            gvMatriz.Rows(cc).Cells(NumeroColumna).Font.Bold = True
            griTotCol = griTotCol + fil
            gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(c).ForeColor = System.Drawing.Color.DarkOrange
            gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(c).Font.Bold = True
        Next c
        ' The sum row's weighting cell and the weighting row's total cell are set to 100, and the
        ' ranking row's total cell is cleared.
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).ForeColor = System.Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).ForeColor = System.Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = System.Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
    End Sub
    ''' <summary>
    ''' For each category column, writes the sum over the job rows into the sum row and that sum as
    ''' a percentage of the grand total into the weighting row below it. It needs TotalesPoFila
    ''' first, because the grand total is read back from the sum row's total impact cell.
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()
        Dim c As Integer 'numero columna
        Dim cc As Integer ' numero fila
        Dim resultado As Decimal
        Dim val As Decimal
        Dim ValPonderacionColumna As Decimal
        Dim NumeroColumna As Integer = gvMatriz.Rows(0).Cells.Count - 4
        Dim ValorCategoria(NumeroColumna) As Decimal

        resultado = 0


        For c = 2 To NumeroColumna
            ValPonderacionColumna = 0
            For cc = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(cc).Cells(c).Text <> "&nbsp;" Then
                        val = gvMatriz.Rows(cc).Cells(c).Text
                        ValPonderacionColumna = ValPonderacionColumna + val
                    End If
                End If
            Next
            gvMatriz.Rows(cc).Cells(c).Text = ValPonderacionColumna
            gvMatriz.Rows(cc).Cells(c).ForeColor = System.Drawing.Color.Red
            Dim TotalGeneral As Double = CDbl(gvMatriz.Rows(cc).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text)
            ' A grand total of 0 gives 0 instead of dividing; otherwise a column sum of 4 against
            ' a grand total of 10 shows 40, rounded to two decimals.
            gvMatriz.Rows(cc + 1).Cells(c).Text = If(TotalGeneral = 0, 0.0, Math.Round((ValPonderacionColumna * 100) / TotalGeneral, 2))
            gvMatriz.Rows(cc + 1).Cells(c).ForeColor = System.Drawing.Color.Red
        Next c
    End Sub
    ''' <summary>
    ''' For each job row, sums its non-zero category cells again and writes that sum as a percentage
    ''' of the grand total into the weighting column (Cells.Count-2). A row total of 6.5 with grand
    ''' total 10 gives 65, and a grand total of 0 gives 0.
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim ValorPonderacionTrabajo As Decimal
        Dim TotalValorPonderacionTrabajo As Decimal
        Dim ValorFactoResgo As Decimal
        Dim c As Integer 'numero columna
        Dim cc As Integer ' numero fila
        ValorPonderacionTrabajo = 0
        TotalValorPonderacionTrabajo = 0
        For cc = 0 To gvMatriz.Rows.Count - 4
            ValorPonderacionTrabajo = 0
            For c = 2 To gvMatriz.Rows(0).Cells.Count - 4
                If gvMatriz.Rows(cc).Cells(c).Text <> "&nbsp;" Then
                    ValorFactoResgo = gvMatriz.Rows(cc).Cells(c).Text
                    If ValorFactoResgo <> 0 Then
                        ValorPonderacionTrabajo = ValorPonderacionTrabajo + ValorFactoResgo
                    End If
                End If
            Next
            ' The grand total is read from the sum row's total impact cell that TotalesPoFila
            ' filled.
            Dim TotalImpacto As Decimal = CDec(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text)
            gvMatriz.Rows(cc).Cells(gvMatriz.Rows(cc).Cells.Count - 2).Text = If(TotalImpacto = 0, 0D, Math.Round(ValorPonderacionTrabajo * 100 / TotalImpacto, 2))
            gvMatriz.Rows(cc).Cells(gvMatriz.Rows(cc).Cells.Count - 2).ForeColor = System.Drawing.Color.Red
            TotalValorPonderacionTrabajo = TotalValorPonderacionTrabajo + ValorPonderacionTrabajo
        Next cc
    End Sub
    ''' <summary>
    ''' Ranks the category columns by their summed impact, highest first, writing 1, 2, 3 and so on
    ''' into the ranking row, the last grid row.
    ''' </summary>
    Private Sub Rankingporcolumna()
        Dim c As Integer 'numero columna
        Dim cc As Integer 'numero de fila
        Dim griTotCol As Decimal
        Dim valImp As Decimal
        Dim m3 As System.Web.UI.WebControls.GridViewRow
        Dim m4 As GridViewRow
        Dim cont1 As Integer
        griTotCol = 0
        Dim Numerocolumna As Integer = gvMatriz.Rows(0).Cells.Count - 4
        ' One slot per category column, at index c-2.
        Dim res(Numerocolumna - 2) As Decimal
        For c = 2 To Numerocolumna
            Dim fil As Decimal = 0
            For cc = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(cc).Cells(c).Text <> "&nbsp;" Then
                        valImp = gvMatriz.Rows(cc).Cells(c).Text
                        fil = fil + valImp
                    End If
                End If
            Next
            ' Rewrites the sum row with the same column sums PonderacionClasesRiesgo wrote, so the
            ' lookup below compares each sorted value with the cell it came from.
            gvMatriz.Rows(cc).Cells(c).Text = fil
            res(c - 2) = fil
        Next
        '' ''ordenar y aasignar lugar en la columna RnkminRiesgo
        Array.Sort(res)
        ' Sort followed by Reverse leaves the sums in descending order.
        Array.Reverse(res)
        cont1 = 0
        m3 = gvMatriz.Rows(gvMatriz.Rows.Count - 3) 'ok  fila del valor en columnas
        m4 = gvMatriz.Rows(gvMatriz.Rows.Count - 1) 'ok fila del ranking del valor
        ' For each sorted sum, the leftmost column whose sum matches and whose ranking cell is not
        ' yet a positive number gets rank i1+1, so equal sums get consecutive ranks: column sums
        ' 4, 2 and 4 rank as 1, 3 and 2.
        For i1 As Integer = 0 To res.Length - 1
            For j1 As Integer = 2 To m3.Cells.Count - 4
                'compara los datos xcell 
                If CType(m3.Cells(j1).Text, Decimal) = res(i1) Then
                    ' Ranking cells start as "&nbsp;" because CrearMatriz adds an empty ranking
                    ' row, so ranks can only be assigned on a freshly built grid.
                    If m4.Cells(j1).Text <> "&nbsp;" Then
                        If CType(m4.Cells(j1).Text, Decimal) > 0 Then
                            Continue For
                        End If
                    End If
                    m4.Cells(j1).Text = i1 + 1
                    m4.Cells(j1).ForeColor = System.Drawing.Color.DarkRed
                    m4.Cells(j1).Font.Bold = True
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Ranks the job rows by the weighting column that PonderacionFactorRiesgo filled, highest
    ''' first, writing the rank into the last column. Values are rounded to two decimals on both
    ''' sides before they are compared.
    ''' </summary>
    Private Sub RankingPorFila()
        Dim r As Integer ' numero fila
        Dim Ranking As Integer
        ' One slot per job row (indices 0 to Rows.Count-4); the three summary rows are left out.
        Dim res(gvMatriz.Rows.Count - 4) As Decimal
        For r = 0 To gvMatriz.Rows.Count - 4
            res(r) = Math.Round(CDec(gvMatriz.Rows(r).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2)
        Next
        '' ''ordenar y aasignar lugar en la columna Rnk

        Array.Sort(res)
        Array.Reverse(res)
        Ranking = 0
        For i As Integer = 0 To res.Length - 1
            For j As Integer = 0 To gvMatriz.Rows.Count - 4
                'compara los datos
                If Math.Round(CDec(gvMatriz.Rows(j).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2) = Math.Round((res(i)), 2) Then
                    If gvMatriz.Rows(j).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = "&nbsp;" Then
                        ' A row is ranked only while its ranking cell still shows "&nbsp;", so
                        ' equal weightings get consecutive ranks in row order, e.g. 65, 35 and 65
                        ' give 1, 3 and 2.
                        gvMatriz.Rows(j).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = i + 1
                        gvMatriz.Rows(j).Cells(gvMatriz.Rows(0).Cells.Count - 1).ForeColor = System.Drawing.Color.DarkRed
                        gvMatriz.Rows(j).Cells(gvMatriz.Rows(0).Cells.Count - 1).Font.Bold = True
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Shows the fiscal period's start and end joined with a dash. Only the first returned row is
    ''' read, so the period has to exist; the query string value is converted to Integer when it is
    ''' passed in.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim accionplaneacionAnual As IaudPlaneacionAuditoria
        accionplaneacionAnual = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim audDaoPlanAnualAuditoria As New audDaoPlanAnualAuditoria

        Dim dataset As DataSet = audDaoPlanAnualAuditoria.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dataset.Tables(0).Rows(0).Item("FechaInicio") & "-" & dataset.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    ''' <summary>
    ''' Shows the company name, or hides the label when no company row is returned.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim fabrica As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = fabrica.CargarEmpresa(idEmpresa)
        If empresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Builds the job-by-category matrix as a DataTable, binds it to gvMatriz, then fills each job
    ''' cell with a value queried per job and category. With M jobs and N categories the columns are
    ''' 0 id, 1 name, 2 to N+1 categories, N+2 total impact, N+3 weighting and N+4 ranking; the rows
    ''' are 0 to M-1 jobs, then M sum, M+1 weighting and M+2 ranking. The calculation methods find
    ''' cells by these positions, counted back from Cells.Count and Rows.Count.
    ''' </summary>
    Private Sub CrearMatriz(ByVal idEmpresa As Integer)
        Dim AccionesAudPlaneacion As IaudPlaneacionAuditoria
        AccionesAudPlaneacion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim fabrica As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = fabrica.CargarEmpresa(Request("idEmpresaAuditada"))

        Dim audDaoTrabajoAuditoria As New audDaoTrabajoAuditoria
        Dim ListaTrabajos As DsTrabajosAuditoria = audDaoTrabajoAuditoria.ConsultarTrabajosparamatriz(drpTipoAuditoria.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"))

        Dim audDaoModeloRiesgo As New audDaoModeloRiesgo
        ' The row order of this category query fixes the column order, which the fill loop relies
        ' on when it maps column i to TblCategoriaRiesgo(i-2).
        Dim dsCategoria As DsCategoriaRiesgo = audDaoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")

        Dim dtTrabajosPlaneados As New DataTable
        Dim tipoColumnaEnterio As Type = Type.GetType("System.Int32")
        Dim tipoColumnaCadena As Type = Type.GetType("System.String")
        ' The id and name columns are keyed by one and two spaces; the names must differ because
        ' DataTable column names are unique.
        Dim columnaId As String = " "
        Dim encabLinix As String = "  "
        Dim encabPrioridad As String = "  "
        dtTrabajosPlaneados.Columns.Add(columnaId, tipoColumnaEnterio)
        dtTrabajosPlaneados.Columns.Add(encabLinix, tipoColumnaCadena)
        Dim i As Integer = 0

        For Each categorias As DsCategoriaRiesgo.TblCategoriaRiesgoRow In dsCategoria.TblCategoriaRiesgo
            ' Each category column is named id-description, for example 3-Description.
            dtTrabajosPlaneados.Columns.Add((categorias.idCategoriaRiesgo & "-" & categorias.descripcionCategoria), tipoColumnaCadena)
        Next

        ' Header indices of the three trailing columns, N+2, N+3 and N+4 with N categories;
        ' Columns.Add() with no arguments gives each column an automatic name.
        Dim TotalImpactoColumna As Integer = dsCategoria.TblCategoriaRiesgo.Count + 2
        dtTrabajosPlaneados.Columns.Add()
        Dim TotalPonderacion As Integer = dsCategoria.TblCategoriaRiesgo.Count + 3
        dtTrabajosPlaneados.Columns.Add()
        Dim RangoColumna As Integer = dsCategoria.TblCategoriaRiesgo.Count + 4
        dtTrabajosPlaneados.Columns.Add()

        For Each trabajos As DsTrabajosAuditoria.TblTrabajosAuditoriaRow In ListaTrabajos.TblTrabajosAuditoria
            Dim dr As DataRow = dtTrabajosPlaneados.NewRow()
            dr(columnaId) = trabajos.idTrabajoAuditoria
            dr(encabLinix) = trabajos.NombreTrabajoAuditoria
            dtTrabajosPlaneados.Rows.Add(dr)
        Next
        Dim TotalImpactoFila As Integer = ListaTrabajos.TblTrabajosAuditoria.Count + 2
        ' The three summary rows get only a localized label in the name column and no id, so they
        ' bind after the jobs in this order: sum, weighting, ranking.
        Dim drImpFil As DataRow = dtTrabajosPlaneados.NewRow()
        drImpFil(encabLinix) = String.Format(GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo"))
        dtTrabajosPlaneados.Rows.Add(drImpFil)

        Dim TotalImpactoPromedio As Integer = ListaTrabajos.TblTrabajosAuditoria.Count + 3
        Dim dPonderacion As DataRow = dtTrabajosPlaneados.NewRow()
        dPonderacion(encabLinix) = String.Format(GetGlobalResourceObject("Idioma", "lblPonderacion"))
        dtTrabajosPlaneados.Rows.Add(dPonderacion)

        Dim TotalRanking As Integer = ListaTrabajos.TblTrabajosAuditoria.Count + 4
        Dim dRanking As DataRow = dtTrabajosPlaneados.NewRow()
        dRanking(encabLinix) = String.Format(GetGlobalResourceObject("Idioma", "lblRanking"))
        dtTrabajosPlaneados.Rows.Add(dRanking)

        gvMatriz.DataSource = dtTrabajosPlaneados
        gvMatriz.DataBind()
        gvMatriz.HeaderRow.Cells(0).Visible = True
        gvMatriz.HeaderRow.Cells(1).Visible = True

        ' The trailing columns get localized header texts in place of their automatic names.
        gvMatriz.HeaderRow.Cells(TotalImpactoColumna).Text = String.Format(GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo"))
        gvMatriz.HeaderRow.Cells(TotalImpactoColumna).Visible = True

        gvMatriz.HeaderRow.Cells(TotalPonderacion).Text = String.Format(GetGlobalResourceObject("Idioma", "lblPonderacion"))
        gvMatriz.HeaderRow.Cells(TotalPonderacion).Visible = True

        gvMatriz.HeaderRow.Cells(RangoColumna).Text = String.Format(GetGlobalResourceObject("Idioma", "lblRanking"))
        gvMatriz.HeaderRow.Cells(RangoColumna).Visible = True
        gvMatriz.Width = "650"


        ' Each job row gets one query per category column, so M jobs and N categories make M×N
        ' queries; 5 jobs and 4 categories make 20.
        For Each row As GridViewRow In gvMatriz.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim link As New System.Web.UI.WebControls.LinkButton

                row.Cells(0).Visible = True
                row.Cells(0).Font.Bold = True
                row.Cells(1).Font.Bold = True
                Dim TotalFila As Decimal = 0
                ' i is reused from the method scope here; the loop walks the category columns 2 to
                ' Cells.Count-4.
                For i = 2 To row.Cells.Count - 4
                    ' Only job rows have an id; the three summary rows render it as "&nbsp;" and
                    ' are left unfilled.
                    If row.Cells(0).Text <> "&nbsp;" Then
                        Dim cell As TableCell = row.Cells(i)
                        Dim textbox1 As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox
                        textbox1.Width = 45
                        textbox1.Height = 17
                        textbox1.TextMode = TextBoxMode.SingleLine
                        cell.Controls.Add(textbox1)
                        Dim lblCategoria As New System.Web.UI.WebControls.Label
                        lblCategoria.Text = dsCategoria.TblCategoriaRiesgo(i - 2).idCategoriaRiesgo
                        lblCategoria.Visible = False
                        cell.Controls.Add(lblCategoria)
                        Dim audaoaudHistorico As New audDaoTrabajoAuditoria
                        ' The query takes the category id from the hidden label, the audit type,
                        ' company, period, the job id from cell 0 and the planning flag.
                        Dim dtsHistoricoPlan As DsHistoricoPlan = audaoaudHistorico.ConsultarPriorizacionInternaporTrabajo(lblCategoria.Text, drpTipoAuditoria.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"), row.Cells(0).Text, Request("moduloplaneacion"))
                        Dim valor As String = ""
                        ' When several rows come back, valor keeps the last rounded total while
                        ' TotalFila adds them all; when none come back, valor stays empty.
                        For Each dtrs As DsHistoricoPlan.TblHistoricoPlanRow In dtsHistoricoPlan.TblHistoricoPlan
                            valor = Math.Round(dtrs.total, 2)
                            TotalFila = TotalFila + Convert.ToDecimal(valor)
                        Next
                        textbox1.Text = valor
                        textbox1.ReadOnly = True
                        textbox1.Font.Size = 10
                        Dim txTotal As New System.Web.UI.WebControls.TextBox
                        txTotal.Text = Math.Round(TotalFila, 2)
                        ' Setting TableCell.Text clears the cell's child controls, so the textbox
                        ' and label added above are removed and the cell keeps only the number, or
                        ' "&nbsp;" when there is none, which is the text SumaImpactos and the
                        ' later steps parse.
                        cell.Text = If(valor = "", "&nbsp;", Convert.ToString(valor))
                    End If
                Next
                i = 2
            End If
        Next
    End Sub
    ''' <summary>
    ''' Redirects to one of two matrix report pages by the value of drpReportes: 2 opens the by-job
    ''' matrix and 3 the by-category matrix, while any other value leaves the page as it is. The
    ''' company comes from the idEmpresa field that Page_Load refilled from the label.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        'Declarar / e inicializar la variable con el Reporte seleccionado.
        Dim reporte As String = drpReportes.SelectedValue
        Select Case reporte
            Case 2
                Response.Redirect("~/Reportes/audPlaneacionAuditoria/MatrizPlanAnualporTipoAuditoriaTrabajo.aspx?IdEmpresa=" & idEmpresa & "&IdTipoAuditoria=" & drpTipoAuditoria.SelectedValue & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            Case 3
                Response.Redirect("~/Reportes/audPlaneacionAuditoria/MatrizPlanAnualporTipoAuditoriaCategoria.aspx?IdEmpresa=" & idEmpresa & "&IdTipoAuditoria=" & drpTipoAuditoria.SelectedValue & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        End Select
    End Sub
    ''' <summary>
    ''' Refreshes only the per-category results for the newly chosen job and points the job chart at
    ''' it; the matrix and the other lists stay as Page_Load bound them.
    ''' </summary>
    Protected Sub drpTrabajosAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTrabajosAuditoria.SelectedIndexChanged
        LlenarCategoriasdeTrabajosAuditoriaEspecifico()

        Dim reportTPC As ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico = rvGraficaTrabajosEspecificos.Report
        reportTPC.IdEmpresa = Request("IdEmpresa")
        reportTPC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportTPC.AnnoFiscal = Request("periodoFiscal")
        reportTPC.IdTrabajoAuditoria = drpTrabajosAuditoria.SelectedValue
        rvGraficaTrabajosEspecificos.Visible = True
    End Sub
    ''' <summary>
    ''' Refreshes only the job list for the newly chosen category and points the category chart at
    ''' it, with its job parameter kept at 0.
    ''' </summary>
    Protected Sub drpCategoriaRiesgoEspecifico_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpCategoriaRiesgoEspecifico.SelectedIndexChanged
        LlenarTrabajosdeCategoriaEspecifico()

        Dim reportTPC As ReporteGraficaResultadosExpoARiesgosTrabajoEspecifico = rvGraficaCategoriasEspecificos.Report
        reportTPC.IdEmpresa = Request("IdEmpresa")
        reportTPC.IdTipoAuditoria = drpTipoAuditoria.SelectedValue
        reportTPC.AnnoFiscal = Request("periodoFiscal")
        reportTPC.IdTrabajoAuditoria = 0
        reportTPC.IdCategoriaRiesgo = drpCategoriaRiesgoEspecifico.SelectedValue
        rvGraficaCategoriasEspecificos.Visible = True
    End Sub
    ''' <summary>
    ''' Opens the per-job exposure report for the selected job, passing on company, audit type,
    ''' planning flag, period and user.
    ''' </summary>
    Protected Sub btnReportePerfilTrabajo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReportePerfilTrabajo.Click
        Response.Redirect("~/Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoria.aspx?IdEmpresa=" & idEmpresa & "&IdTrabajoAuditoria=" & drpTrabajosAuditoria.SelectedValue & "&IdTipoAuditoria=" & drpTipoAuditoria.SelectedValue & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

    End Sub
    ''' <summary>
    ''' Opens the category profile report for the selected risk category, with the same company,
    ''' audit type, period and user parameters.
    ''' </summary>
    Protected Sub btnReportePerfilCategoria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReportePerfilCategoria.Click
        Response.Redirect("~/Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoriaPerfildos.aspx?IdEmpresa=" & idEmpresa & "&IdCategoriaRiesgo=" & drpCategoriaRiesgoEspecifico.SelectedValue & "&IdTipoAuditoria=" & drpTipoAuditoria.SelectedValue & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

    End Sub
End Class
