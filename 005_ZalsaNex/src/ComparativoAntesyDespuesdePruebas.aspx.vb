Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Reporting
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.Reportes


Partial Public Class ComparativoAntesyDespuesdePruebas
    Inherits BasePage

    ''' <summary>
    ''' Study and company identifiers, parsed from the query string on the first request and
    ''' restored from the hidden labels on postbacks, so they stay valid for the event handlers that
    ''' run later.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer

    ''' <summary>
    ''' Running sums filled one data row at a time by gvListaAreas_RowDataBound and consumed by its
    ''' footer branch; a new page instance is created per request, so each grid binding starts them
    ''' at zero.
    ''' </summary>
    Dim TotalRIEtapa3 As Decimal = 0
    Dim TotalRREtapa5 As Decimal = 0
    Dim TotalPEEtapa5 As Decimal = 0
    Dim TotalRREtapa6 As Decimal = 0
    Dim TotalCumplimiento As Decimal = 0
    Dim TotalFilas As Integer = 0

    ''' <summary>
    ''' Runs in this order on the first request: menu and breadcrumb, identifiers, study header,
    ''' grid, then chart. On postbacks it only restores the identifiers from the labels.
    ''' ValidarEstados runs on every request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim objMaster As EncabezadoAudap = Me.Master
            ' Built from the raw query values, so the menu links carry the same company, user and
            ' study the page was opened with.
            Dim ParametrosMenu As String = "?idEmpresa=" + Request("idEmpresa") +
               "&idUsuario=" + Request("idUsuario") +
               "&idEstudio=" + Request("idEstudio")

            objMaster.CargarMenu("0404", 8, ParametrosMenu, Request("idEstudio"), Request("IdEmpresa"))
            objMaster.RutaPagina("0404060303", ParametrosMenu)
            ' CInt throws if the parameter is present but not numeric; when it is absent,
            ' idEmpresa keeps its default of 0.
            If IsNothing(Request("IdEmpresa")) = False Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If

            If IsNothing(Request("IdEstudio")) = False Then
                idEstudio = CInt(Request("IdEstudio"))
                ' The header labels, grid and chart are only loaded when a study id arrives, and
                ' only on the first request; postbacks rely on view state to keep them populated.
                Me.obtenerNombreEmpresaAndEstudio(idEstudio)
                CargarAreasConResultadosComparativo()

                MostrarGraficaComparativaRRAntesyDespues()
            End If

            ' Saving the ids into labels keeps them in view state, so the checks below can read
            ' them back on postbacks.
            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio
        End If

        ' Guards against an empty label before converting; on the first request this simply
        ' re-reads the values just stored.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If

        ValidarEstados()

    End Sub

    ''' <summary>
    ''' Reads the highest step recorded for the study and company. If that step is lower than the
    ''' page's id parameter, it marks the page's states via SiteMapDao and rebuilds the master menu
    ''' so the menu shows the updated states in the same response.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim daoEstados As New audDaoEstadosEtapas
        Dim dsMaximoEstado As DataSet = daoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim daoResultadosPruebas As New audDaoOpinionAuditorPruebas
        Dim dsValida As DataSet = daoResultadosPruebas.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "AC", 0, 0)

        ' The comparison is late-bound between a database value and the query string, so its
        ' result depends on the runtime types of both operands. The first row of the first table
        ' must exist or indexing throws.
        If dsMaximoEstado.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            Dim objdaoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
            objdaoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060303", "0404060601")
            Dim objMaster As EncabezadoAudap = Me.Master
            Dim ParametrosMenueEtapa6 As String = "?idEmpresa=" + Request("idEmpresa") +
               "&idUsuario=" + Request("idUsuario") +
               "&idEstudio=" + Request("idEstudio")

            ' Same menu arguments as Page_Load; calling CargarMenu again after ActualizarEstados
            ' is what makes the new state visible without another request.
            objMaster.CargarMenu("0404", 8, ParametrosMenueEtapa6, Request("idEstudio"), Request("IdEmpresa"))
        End If


    End Sub

    ''' <summary>
    ''' Loads the study through the business-layer service locator and copies the study and company
    ''' names from its first TblEstudio row into the header labels; an empty result table makes the
    ''' index throw.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim _sistemaGestionRiesgosEtapaUno As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno =
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsDatosEstudio As Com.Alvozo.LogicaNegocio.DsEstudio
        dsDatosEstudio = DirectCast(_sistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio), Com.Alvozo.LogicaNegocio.DsEstudio)
        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    Private Sub CargarAreasConResultadosComparativo()

        Dim DaoComparativo As New audDaoComparativoPruebasCumplimiento
        ' The stage argument is the first six characters of the id parameter, the same prefix used
        ' by ValidarEstados and the chart. The second argument is fixed at 0.
        Dim dsComparativoRRAntesyDespues As DataSet = DaoComparativo.ComparacionRiesgoResidualAntesyDespuesPruebas(Request("idEstudio"), 0, Request("idEmpresa"), Left(Request("id"), 6))
        gvListaAreas.DataSource = dsComparativoRRAntesyDespues
        gvListaAreas.DataBind()

        ' Binding raises gvListaAreas_RowDataBound for every row and then for the footer, which is
        ' where the totals and averages are produced.
        gvListaAreas.Visible = True

    End Sub
    ''' <summary>
    ''' Passes the same study, company and six-character stage prefix to the report hosted in
    ''' rvSemaforo, so the chart and the grid describe the same data.
    ''' </summary>
    Private Sub MostrarGraficaComparativaRRAntesyDespues()

        ' The cast fails if the viewer hosts a different report type.
        Dim _reporteGraficaComparativoRRAntesyDespues As ReporteGraficaComparativoRRAntesyDespuesPruebas =
                CType(rvSemaforo.Report, ReporteGraficaComparativoRRAntesyDespuesPruebas)

        ' When IdEmpresa is absent, the report's parameters are left at whatever the report
        ' already holds.
        If IsNothing(Request("IdEmpresa")) = False Then
            _reporteGraficaComparativoRRAntesyDespues.IdEstudio = Request("idEstudio")
            _reporteGraficaComparativoRRAntesyDespues.IdEmpresa = Request("IdEmpresa")
            _reporteGraficaComparativoRRAntesyDespues.IdEtapa = Left(Request("id"), 6)
            idEmpresa = Request("IdEmpresa")

        End If

    End Sub

    ''' <summary>
    ''' Handles each bound row. Data rows colour their level cells and add their values to the
    ''' running totals. The footer turns those totals into averages and looks up the matching level
    ''' text and colour for each average.
    ''' </summary>
    Protected Sub gvListaAreas_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAreas.RowDataBound

        Dim lblColorRR As Label
        Dim lblColorRRPruebas As Label
        Dim lblColor As Label
        ' Header and other row types fall through both branches untouched.
        If e.Row.RowType = DataControlRowType.DataRow Then
            lblColorRR = DirectCast(e.Row.FindControl("lblColorRR"), Label)
            lblColorRRPruebas = DirectCast(e.Row.FindControl("lblColorRRPruebas"), Label)
            lblColor = DirectCast(e.Row.FindControl("lblColorRI"), Label)

            ' The colour names come from hidden labels in each row. Any name other than the four
            ' listed leaves the cell with its default styling. Cells 3, 6 and 10 are positional
            ' indexes, so reordering the grid columns means updating them here and in the footer
            ' branch.
            Select Case (lblColor.Text)
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select

            Select Case (lblColorRR.Text)
                Case "rojo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.White
            End Select
            Select Case (lblColorRRPruebas.Text)
                Case "rojo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.White
            End Select

            ' Each field is converted with Convert.ToDecimal, so a DBNull value in any of them
            ' makes the conversion throw.
            TotalRIEtapa3 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))

            TotalRREtapa5 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoResidual"))
            TotalRREtapa6 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idRiesgoResidual"))

            TotalPEEtapa5 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idProteccionExistente"))

            TotalCumplimiento += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentajeCumplimiento"))
            ' Counts only data rows; it is the divisor for every footer average.
            TotalFilas += 1

        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            ' The footer label comes from the global "Idioma" resource file, so its wording
            ' follows the current UI culture.
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))
            ' Convert.ToInt32 rounds a Decimal to the nearest integer, with ties going to the even
            ' value. For example, totals of 250 over 3 rows give 83.33, so 83 is used; 82.5 would
            ' give 82.
            Dim PromedioRIEtapa3 As Integer = Convert.ToInt32(TotalRIEtapa3 / TotalFilas)
            Dim PromedioRREtapa5 As Integer = Convert.ToInt32(TotalRREtapa5 / TotalFilas)
            Dim PromedioPEEtapa5 As Integer = Convert.ToInt32(TotalPEEtapa5 / TotalFilas)
            Dim PromedioCons As Integer = Convert.ToInt32(TotalCumplimiento / TotalFilas)
            ' The average compliance percentage is turned into a 1–5 level. For example, an
            ' average of 75 gives level 2, which is then used to look up the footer text and
            ' colour for cell 10.
            Dim idRRFilas As Integer = Me.CalcularPromedioRiesgoResidualPruebas(PromedioCons)

            Dim daoEstudioAmenaza As New DaoEstudioAmenaza
            Dim daoConsolidado As New audDaoConsolidadoProteccionExistente()

            ' The level description and colour for the average inherent risk come from the first
            ' row of the lookup result, keyed by the rounded average and the company.
            Dim dsColorTextoInherente As DataSet = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(PromedioRIEtapa3, Request("idEmpresa"))
            Dim dsColorTextoCumplimiento As DataSet

            e.Row.Cells(2).Text = PromedioRIEtapa3
            e.Row.Cells(3).Text = dsColorTextoInherente.Tables(0).Rows(0).Item("descripcionRiesgoInherente")

            Select Case dsColorTextoInherente.Tables(0).Rows(0).Item("colorNivel")
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black

                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select

            ' Cell 6's text and colour in the footer come from the average inherent risk combined
            ' with the average existing protection, not from the average of the residual values
            ' shown in cell 5.
            Dim dsValorconColorRR As DataSet = daoConsolidado.valoresYColoresRiesgoResidual(
                                PromedioRIEtapa3, PromedioPEEtapa5)

            e.Row.Cells(5).Text = PromedioRREtapa5
            e.Row.Cells(6).Text = dsValorconColorRR.Tables(0).Rows(0).Item("RiesgoResidual")

            Select Case dsValorconColorRR.Tables(0).Rows(0).Item("colorNivelRR")
                Case "rojo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black

                Case "amarillo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.White
            End Select

            ' Cell 8 shows the rounded average compliance, and cell 9 shows the level derived from
            ' it.
            e.Row.Cells(8).Text = PromedioCons

            dsColorTextoCumplimiento = daoEstudioAmenaza.ConsultarColorYTextoCumplimientoControlesporIdRiesgoResidual(idRRFilas)

            e.Row.Cells(9).Text = idRRFilas
            Select Case dsColorTextoCumplimiento.Tables(0).Rows(0).Item("colorRR")
                Case "rojo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black

                Case "amarillo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.White

            End Select

            ' Setting Text after the colours does not reset them, so cell 10 keeps the colour
            ' chosen above.
            e.Row.Cells(10).Text = dsColorTextoCumplimiento.Tables(0).Rows(0).Item("textoRR")

            ' The row-level colour applies only to cells without their own ForeColor. Cells 3, 6
            ' and 10 keep the colours set above.
            e.Row.ForeColor = System.Drawing.Color.DarkOrange
        End If


    End Sub

    ''' <summary>
    ''' Maps a percentage to a level using 20-point bands closed on the upper end: 81–100 gives 1,
    ''' 61–80 gives 2, 41–60 gives 3, 21–40 gives 4, and 0–20 gives 5. For example, 60 gives 3 and
    ''' 61 gives 2.
    ''' </summary>
    Public Function CalcularPromedioRiesgoResidualPruebas(ByVal PromedioCumplimiento As Integer) As Integer
        Dim idRiesgorResidual As Integer
        If PromedioCumplimiento > 80 And PromedioCumplimiento <= 100 Then
            idRiesgorResidual = 1
        ElseIf PromedioCumplimiento > 60 And PromedioCumplimiento <= 80 Then
            idRiesgorResidual = 2
        ElseIf PromedioCumplimiento > 40 And PromedioCumplimiento <= 60 Then
            idRiesgorResidual = 3
        ElseIf PromedioCumplimiento > 20 And PromedioCumplimiento <= 40 Then
            idRiesgorResidual = 4
        ElseIf PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20 Then
            idRiesgorResidual = 5

        End If

        ' Values below 0 or above 100 match no band, so the Integer default of 0 is returned.
        Return idRiesgorResidual
    End Function

    ''' <summary>
    ''' Uses the same five bands as CalcularPromedioRiesgoResidualPruebas, returning 1 for the
    ''' highest percentages and 5 for the lowest. Out-of-range input also yields 0.
    ''' </summary>
    Public Function CalcularPromedioProteccionExistentePruebas(ByVal PromedioCumplimiento As Integer) As Integer
        Dim idProteccionExistente As Integer
        If PromedioCumplimiento > 80 And PromedioCumplimiento <= 100 Then
            idProteccionExistente = 1
        ElseIf PromedioCumplimiento > 60 And PromedioCumplimiento <= 80 Then
            idProteccionExistente = 2
        ElseIf PromedioCumplimiento > 40 And PromedioCumplimiento <= 60 Then
            idProteccionExistente = 3
        ElseIf PromedioCumplimiento > 20 And PromedioCumplimiento <= 40 Then
            idProteccionExistente = 4
        ElseIf PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20 Then
            idProteccionExistente = 5

        End If

        Return idProteccionExistente
    End Function

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click


        ' Forwards the original company, study, user and id query values unchanged to the
        ' consolidated-by-area report page; Response.Redirect ends the current response here.
        Response.Redirect("~/Reportes/audEtapa6/ComparativoCumplimientoControlesConsolidadoporArea.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" _
                          & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))


    End Sub
End Class
