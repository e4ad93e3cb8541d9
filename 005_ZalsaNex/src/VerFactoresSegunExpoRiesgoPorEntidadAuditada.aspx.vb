Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

''' <summary>
''' Shows one audited entity's risk factors (rows) against risk categories (columns) with their
''' impact values. On each request it works out totals, percentage weights and rankings directly in
''' the grid cells, and it passes the same identifiers to an embedded chart report.
''' </summary>
Public Class VerFactoresSegunExpoRiesgoPorEntidadAuditada
    Inherits BasePage
    ''' <summary>
    ''' Page fields start empty on every request, so Page_Load reloads both identifiers from the
    ''' labels before the calculations and button handlers use them.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEmpresaAuditora As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of each request.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' This runs only on the first request. The query string must carry numeric IdEmpresa
            ' and PeriodoFiscal values, because CInt converts them here, before the IdEmpresa null
            ' check below.
            DirectCast(Me.Master, EncabezadoAudap).CargarMenuPlaneacionAnualExternas("040201", 8, "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"), CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(CInt(Request("idEmpresa")))
                CargarNombreEmpresa(CInt(Request("idEmpresa")))
                lblIdEmpresa.Text = idEmpresa
                ' The label text is converted implicitly to Integer. It holds the query-string
                ' idEmpresa that CargarNombreEmpresa returns.
                idEmpresaAuditora = lblIdEmpresaAuditora.Text
                CrearMatriz(Request("idEmpresaAuditada"))
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
            End If

        End If


        ' The grid is rebuilt on every request, postbacks included, because its columns, cells and
        ' added text boxes are created in code. The label set on the first request keeps this step
        ' running afterwards.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
            CrearMatriz(idEmpresa)
        End If

        If lblIdEmpresaAuditora.Text <> "" Then
            idEmpresaAuditora = lblIdEmpresaAuditora.Text
        End If


        ' Order matters. SumaImpactos writes each row total, and TotalesPoFila turns those into
        ' the grand total in the sum row. Both weighting steps divide by that grand total, and the
        ' two rankings then read the sums and weights just written. Moving a step earlier would
        ' make it read an empty or stale cell.
        SumaImpactos()
        TotalesPoFila()
        PonderacionClasesRiesgo()
        PonderacionFactorRiesgo()
        Rankingporcolumna()
        RankingPorFila()
    End Sub
    ''' <summary>
    ''' Fills the sum row with the grand total and sets that row's weight cell to 100. The row and
    ''' column layout is described on CrearMatriz.
    ''' </summary>
    Private Sub TotalesPoFila()
        Dim indice, fila As Integer
        Dim valorCategoria, total As Decimal
        total = 0
        ' indice is the sum column, so the passes cover each category column and end with the sum
        ' column itself.
        indice = gvMatriz.Rows(0).Cells.Count - 3
        For columna = 2 To indice
            valorCategoria = 0
            ' Once this loop ends, fila equals Rows.Count - 3, which is the sum row. The writes
            ' below depend on that.
            For fila = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(fila).Cells(columna).Text <> "&nbsp;" Then
                        Dim sintotal As Decimal = CDec(gvMatriz.Rows(fila).Cells(columna).Text)
                        valorCategoria = valorCategoria + sintotal
                    End If
                End If
            Next
            ' Every pass writes into the same cell (sum row, sum column), so the value left there
            ' comes from the last pass: the sum of the per-factor totals. Example: two factors
            ' with totals 5 and 5 leave 10.
            gvMatriz.Rows(fila).Cells(indice).Text = valorCategoria
            gvMatriz.Rows(fila).Cells(indice).ForeColor = Drawing.Color.DarkRed
            total = total + valorCategoria
        Next
        ' The sum row's weight cell is fixed at 100, the whole that the percentage weights refer
        ' to.
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkRed
    End Sub

    ''' <summary>
    ''' Ranks categories by column total, giving 1 to the largest, and writes the ranks into the
    ''' ranking row.
    ''' </summary>
    Private Sub Rankingporcolumna()
        Dim indice, fila As Integer
        Dim valorCategoria, total As Decimal
        Dim rows As GridViewRow
        Dim rowranking As GridViewRow
        total = 0
        indice = gvMatriz.Rows(0).Cells.Count - 4
        ' The upper bound indice - 2 gives one slot per category column, from column 2 to indice.
        Dim valoresCategoria(indice - 2) As Decimal
        For columna = 2 To indice
            valorCategoria = 0
            For fila = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(fila).Cells(columna).Text <> "&nbsp;" Then
                        Dim sintotal As Decimal = CDec(gvMatriz.Rows(fila).Cells(columna).Text)
                        valorCategoria = valorCategoria + sintotal
                    End If
                End If
            Next
            ' Category totals are written into the sum row again, and the matching loop below
            ' compares against those cells.
            gvMatriz.Rows(fila).Cells(columna).Text = valorCategoria
            valoresCategoria(columna - 2) = valorCategoria
        Next
        ' Sorting ascending and then reversing gives descending order, so position i corresponds
        ' to rank i + 1.
        Array.Sort(valoresCategoria)
        Array.Reverse(valoresCategoria)
        Dim ranking As Integer
        ranking = 0
        rows = gvMatriz.Rows(gvMatriz.Rows.Count - 3)
        rowranking = gvMatriz.Rows(gvMatriz.Rows.Count - 1)
        For i = 0 To valoresCategoria.Length - 1
            For columna = 2 To rows.Cells.Count - 4
                ' For each rank, the first column from the left whose total equals the value and
                ' whose ranking cell is not yet positive receives it. Ties therefore get
                ' consecutive ranks from left to right. Example: totals 4, 6 give ranks 2, 1;
                ' totals 5, 5 give 1, 2.
                If CDec(rows.Cells(columna).Text) = valoresCategoria(i) Then
                    ' Unfilled cells read "&nbsp;", which CDec cannot parse, so the text is
                    ' checked before converting.
                    If (rowranking.Cells(columna).Text <> "&nbsp;") Then
                        If CDec(rowranking.Cells(columna).Text) > 0 Then
                            Continue For
                        End If
                    End If
                    rowranking.Cells(columna).Text = i + 1
                    rowranking.Cells(columna).ForeColor = Drawing.Color.DarkRed
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Works out each category's share of the grand total as a percentage with two decimals and
    ''' writes it into the weight row below the sum row.
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()
        Dim indice, fila As Integer
        Dim valorCategoria, total As Decimal
        total = 0
        indice = gvMatriz.Rows(0).Cells.Count - 4
        Dim valoresCategoria(indice) As Decimal
        For columna = 2 To indice
            valorCategoria = 0
            ' Empty grid cells render as "&nbsp;" and are skipped here, as in the other loops.
            For fila = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(fila).Cells(columna).Text <> "&nbsp;" Then
                        Dim sintotal As Decimal = CDec(gvMatriz.Rows(fila).Cells(columna).Text)
                        valorCategoria = valorCategoria + sintotal
                    End If
                End If

            Next
            gvMatriz.Rows(fila).Cells(columna).Text = valorCategoria
            ' Reads the grand total that TotalesPoFila left in the sum row's sum column.
            Dim totalGeneral As Double = CDbl(gvMatriz.Rows(fila).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text)
            ' A zero grand total gives 0 instead of dividing by zero. Example: column totals 4 and
            ' 6 out of 10 give 40 and 60.
            gvMatriz.Rows(fila + 1).Cells(columna).Text = If(totalGeneral = 0, 0.0, Math.Round(Convert.ToDouble(valorCategoria * 100) / totalGeneral, 2))
            gvMatriz.Rows(fila + 1).Cells(columna).ForeColor = Drawing.Color.DarkRed
        Next
    End Sub

    ''' <summary>
    ''' Adds each row's category cells into that row's sum column. The summary rows still have empty
    ''' category cells at this point, so their total is 0.
    ''' </summary>
    Private Sub SumaImpactos()
        Dim total As Decimal
        Dim columna As Integer
        For Each row As GridViewRow In gvMatriz.Rows
            Dim totalColumna As Decimal = 0
            Dim sumTotal As Decimal
            For columna = 2 To row.Cells.Count - 4
                If row.Cells(columna).Text <> "&nbsp;" Then
                    sumTotal = CDec(row.Cells(columna).Text)
                    If sumTotal <> 0 Then
                        totalColumna = totalColumna + sumTotal
                    End If
                End If

            Next
            ' After the loop, columna equals Cells.Count - 3, which is the sum column, so the
            ' total lands there.
            row.Cells(columna).Text = totalColumna
            row.Cells(columna).ForeColor = Drawing.Color.DarkRed
            total = total + totalColumna
        Next
    End Sub

    ''' <summary>
    ''' Works out each factor's share of the grand total and writes it into the weight column. This
    ''' replaces the weight that CrearMatriz loaded from the service. Example: a row with 3 and 2
    ''' out of a grand total of 10 gets 50.
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim total As Decimal
        For fila = 0 To gvMatriz.Rows.Count - 4
            Dim valorCategoria As Decimal = 0
            Dim valor2 As Decimal
            For columna = 2 To gvMatriz.Rows(0).Cells.Count - 4
                If gvMatriz.Rows(fila).Cells(columna).Text <> "&nbsp;" Then
                    valor2 = CDec(gvMatriz.Rows(fila).Cells(columna).Text)
                    If valor2 <> 0 Then
                        valorCategoria = valorCategoria + valor2
                    End If
                End If
            Next
            Dim totalImpactos As Decimal = CDec(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text)
            ' A zero grand total yields 0 rather than a division error.
            gvMatriz.Rows(fila).Cells(gvMatriz.Rows(fila).Cells.Count - 2).Text = If(totalImpactos = 0, 0D, Math.Round((valorCategoria * 100 / totalImpactos), 2))
            gvMatriz.Rows(fila).Cells(gvMatriz.Rows(fila).Cells.Count - 2).ForeColor = Drawing.Color.Red
            total = total + valorCategoria
        Next
    End Sub
    ''' <summary>
    ''' Ranks factor rows by their weight, largest first, writing into the ranking column.
    ''' </summary>
    Private Sub RankingPorFila()
        Dim rankingmayor As Integer
        Dim indice As Integer
        Dim maximoranking As Decimal
        Dim ValorFila(gvMatriz.Rows.Count - 4) As Decimal
        For Fila = 0 To gvMatriz.Rows.Count - 4
            ' Weights are rounded to two decimals here and again in the comparison, so sorted
            ' values match the cell text.
            ValorFila(Fila) = Math.Round(CDec(gvMatriz.Rows(Fila).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2)
        Next
        Array.Sort(ValorFila)
        Array.Reverse(ValorFila)
        rankingmayor = 0
        For i = 0 To ValorFila.Length - 1
            For indice2 = 0 To gvMatriz.Rows.Count - 4
                ' A row is considered only when its ranking cell already has text. If the cell
                ' holds a positive ranking, such as the one loaded from the service, it is kept.
                ' The sorted position replaces only zero or negative values.
                If Math.Round(CDec(gvMatriz.Rows(indice2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2) = Math.Round(ValorFila(i), 2) AndAlso gvMatriz.Rows(indice2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text <> "&nbsp;" Then
                    If CDbl(gvMatriz.Rows(indice2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text) > 0 Then
                        Continue For
                    End If
                    ' Exit For gives each position to a single row, so equal weights take
                    ' consecutive positions from top to bottom.
                    gvMatriz.Rows(indice2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = i + 1
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows the fiscal period as start and end dates taken from the first row returned for the
    ''' year. An empty result fails at Rows(0).
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoAnnoFiscal As New audDaoPlanAnualAuditoria
        Dim dsEvaluacion As DataSet = daoAnnoFiscal.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsEvaluacion.Tables(0).Rows(0)("FechaInicio") & "-" & dsEvaluacion.Tables(0).Rows(0)("FechaFin")
    End Sub

    ''' <summary>
    ''' Shows the owner company name and the audited-entity caption. It returns, as Object since no
    ''' return type is declared, the query-string idEmpresa, which ends up in the label whichever
    ''' way the null check goes.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim serEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa = serEmpresa.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa.Item(0).nombreEmpresa

        If (dsDatosEmpresa.TblEmpresa.Item(0).IsidEmpresaAuditoraNull()) Then
            lblIdEmpresaAuditora.Text = Request("idEmpresa")
        Else
            lblIdEmpresaAuditora.Text = Request("idEmpresa")
        End If

        ' The audited entity comes from idEmpresaAuditada, which must be numeric or CInt fails.
        Dim dsEmpresaAuditada As DsEmpresa = serEmpresa.CargarEmpresa(CInt(Request("idEmpresaAuditada")))
        lblEmpresaAuditada.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEmpresaporAuditar")) & ": " & dsEmpresaAuditada.TblEmpresa.Item(0).nombreEmpresa
        lblEmpresaAuditada.Visible = True

        Return lblIdEmpresaAuditora.Text
    End Function

    ''' <summary>
    ''' Builds a DataTable, binds it to the grid, and then fills each factor row from the services,
    ''' reading its identifiers from the query string. With N categories and F factors, cells are 0
    ''' id, 1 description, 2..N+1 categories, N+2 sum, N+3 weight, N+4 ranking. Rows are 0..F-1
    ''' factors, then the sum, weight and ranking rows.
    ''' </summary>
    Private Sub CrearMatriz(ByVal idEmpresa As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim servicioCategoria As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim daoModeloRiesgo As New audDaoModeloRiesgo
        Dim dsDatosEmpresa As DsEmpresa = servicioCategoria.CargarEmpresa(CInt(Request("idEmpresaAuditada")))
        Dim dsFactoresRiesgo As DsFactorRiesgoEntidadAuditada = servicio.ConsultarFactoresRiesgoPorEntidadAuditada(CInt(Request("idEmpresaAuditada")), CInt(Request("idSector")), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        Dim dsCategoria As DsCategoriaRiesgo = daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")), "")
        Dim reporteGrafica As ReporteGraficaFactoresSegunExpoRiesgo

        Dim dt As New DataTable()

        Dim idCategoria, descripcion, tituloSumaImpactoExpoRiesgo, tituloPonderacion, tituloRanking As String
        ' Whitespace column names keep the id and description headers blank. The names differ in
        ' length because DataTable column names must be unique.
        idCategoria = " "
        descripcion = "  "
        tituloSumaImpactoExpoRiesgo = "  "
        Dim typeCategoria As Type = Type.GetType("System.Int32")
        Dim typeDescripcion As Type = Type.GetType("System.String")

        dt.Columns.Add(idCategoria, typeCategoria)
        dt.Columns.Add(descripcion, typeDescripcion)

        Dim columna As Integer = 0
        Dim row As DataRow

        For Each rowCategoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow In dsCategoria.TblCategoriaRiesgo
            ' Adds one column per category in the order returned, with a header showing its id and
            ' description. The lookup by columna - 2 later depends on this order.
            dt.Columns.Add(rowCategoria.idCategoriaRiesgo & " " & rowCategoria.descripcionCategoria, typeDescripcion)
        Next

        ' The three unnamed columns added next sit at positions N+2, N+3 and N+4.
        Dim idX_SumaImpactoExpoRiesgo As Integer = dsCategoria.TblCategoriaRiesgo.Count + 2
        dt.Columns.Add()

        Dim idX_Ponderacion As Integer = dsCategoria.TblCategoriaRiesgo.Count + 3
        dt.Columns.Add()
        Dim idX_Rankig As Integer = dsCategoria.TblCategoriaRiesgo.Count + 4
        dt.Columns.Add()
        'Se crea un DataRow por cada factor de Riesgo asociado a la entidad auditada
        For Each rowFactor As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactoresRiesgo.TblFactorRiesgoEntidadAuditada
            row = dt.NewRow()
            row(idCategoria) = rowFactor.idFactorRiesgo
            row(descripcion) = rowFactor.descripcionFactor

            dt.Rows.Add(row)
        Next
        ' Three summary rows follow the factors, with labels from the Idioma resources. Their
        ' value cells start empty until the Page_Load calculations fill them.
        Dim idY_SumaImpactoExpoRiesgo As Integer = dsFactoresRiesgo.TblFactorRiesgoEntidadAuditada.Count + 2
        Dim rowSumaImpactoExpoRiesgo As DataRow = dt.NewRow()
        rowSumaImpactoExpoRiesgo(descripcion) = String.Format(GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo"))
        dt.Rows.Add(rowSumaImpactoExpoRiesgo)
        Dim idY_Ponderacion As Integer = dsFactoresRiesgo.TblFactorRiesgoEntidadAuditada.Count + 3
        Dim rowPonderacion As DataRow = dt.NewRow()
        rowPonderacion(descripcion) = String.Format(GetGlobalResourceObject("Idioma", "lblPonderacion"))
        dt.Rows.Add(rowPonderacion)
        Dim idY_Rankig As Integer = dsFactoresRiesgo.TblFactorRiesgoEntidadAuditada.Count + 4
        Dim rowRanking As DataRow = dt.NewRow()
        rowRanking(descripcion) = String.Format(GetGlobalResourceObject("Idioma", "lblRanking"))
        dt.Rows.Add(rowRanking)
        gvMatriz.DataSource = dt
        gvMatriz.DataBind()
        gvMatriz.HeaderRow.Cells(0).Visible = True
        gvMatriz.HeaderRow.Cells(1).Visible = True

        gvMatriz.HeaderRow.Cells(idX_SumaImpactoExpoRiesgo).Text = String.Format(GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo"))
        gvMatriz.HeaderRow.Cells(idX_SumaImpactoExpoRiesgo).Visible = True

        gvMatriz.HeaderRow.Cells(idX_Ponderacion).Text = String.Format(GetGlobalResourceObject("Idioma", "lblPonderacion"))
        gvMatriz.HeaderRow.Cells(idX_Ponderacion).Visible = True

        gvMatriz.HeaderRow.Cells(idX_Rankig).Text = String.Format(GetGlobalResourceObject("Idioma", "lblRanking"))
        gvMatriz.HeaderRow.Cells(idX_Rankig).Visible = True

        gvMatriz.Width = "650"
        Dim cell As TableCell
        Dim cajaTexto, sumaColumna As TextBox
        Dim nombreControl As Label
        Dim sumaImpacto, sumaTotalColumnas As Decimal
        Dim textoCalculado, textotemp As String
        Dim estimacionImpactoFactor As DsHistoricoExpoARiesgosFactor
        For Each fila As GridViewRow In gvMatriz.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                Dim ParameterLink As New LinkButton
                fila.Cells(0).Visible = True
                fila.Cells(0).Font.Bold = True
                fila.Cells(1).Font.Bold = True
                sumaImpacto = 0
                For columna = 2 To fila.Cells.Count - 4
                    ' Summary rows have no id in cell 0, so only factor rows get controls and
                    ' service lookups.
                    If fila.Cells(0).Text <> "&nbsp;" Then
                        cell = fila.Cells(columna)


                        cajaTexto = New TextBox
                        cajaTexto.Width = 45
                        cajaTexto.Height = 17
                        cajaTexto.TextMode = TextBoxMode.SingleLine

                        cell.Controls.Add(cajaTexto)

                        nombreControl = New Label
                        ' A hidden label keeps this column's category id. Because the columns were
                        ' added in dsCategoria order, columna - 2 indexes the matching category.
                        nombreControl.Text = dsCategoria.TblCategoriaRiesgo(columna - 2).idCategoriaRiesgo
                        nombreControl.Visible = False
                        cell.Controls.Add(nombreControl)
                        estimacionImpactoFactor = servicio.ConsultarEstimacionImpactoFactorEnCategoria(CInt(fila.Cells(0).Text), CInt(nombreControl.Text), CInt(Request("idEmpresaAuditada")), CInt(Request("periodoFiscal")), CInt(Request("idSector")), CInt(Request("moduloplaneacion")), CInt(Request("idEmpresa")))
                        textoCalculado = ""
                        For Each rowEstimacion As DsHistoricoExpoARiesgosFactor.TblHistoricoExpoARiesgosFactorRow In estimacionImpactoFactor.TblHistoricoExpoARiesgosFactor


                            ' textoCalculado keeps only the last returned row's rounded impact for
                            ' display, while sumaImpacto adds every row. With no rows, the cell
                            ' stays empty.
                            textoCalculado = Math.Round((rowEstimacion.impactoExpoRiesgo), 2)

                            sumaImpacto = sumaImpacto + Convert.ToDecimal(textoCalculado)

                        Next
                        cajaTexto.Text = textoCalculado
                        cajaTexto.ReadOnly = True
                        cajaTexto.Font.Size = 10
                        sumaColumna = New TextBox
                        sumaColumna.Text = Math.Round(sumaImpacto, 2)
                        ' The value is written into the cell text because that is what the
                        ' calculation methods parse later.
                        cell.Text = Convert.ToString(textoCalculado)
                        ' The row's total, weight and ranking cells are filled only after the last
                        ' category column is reached.
                        If columna = fila.Cells.Count - 4 Then
                            Dim newRow As DataRow = dt.NewRow()
                            sumaColumna.Width = 45
                            sumaColumna.Height = 20
                            sumaColumna.TextMode = TextBoxMode.SingleLine
                            sumaColumna.ReadOnly = True
                            sumaColumna.Font.Size = 10
                            newRow(fila.Cells.Count - 3) = sumaColumna.Text
                            dt.Rows.Add(newRow)
                            cell = fila.Cells(fila.Cells.Count - 3)
                            cell.Controls.Add(sumaColumna)
                            textotemp = sumaColumna.Text
                            cell.Text = Convert.ToString(sumaImpacto)
                            cell.ForeColor = Drawing.Color.DarkBlue
                            If columna = fila.Cells.Count - 4 Then
                                ' The weight from the service is placed first;
                                ' PonderacionFactorRiesgo later overwrites it with the computed
                                ' share.
                                Dim ponderacionExpoRiesgo As Decimal = servicio.ObtenerPonderacionFactorPorExpoARiesgo(CInt(fila.Cells(0).Text), CInt(Request("idEmpresaAuditada")), CInt(Request("PeriodoFiscal")), CInt(Request("idEmpresa")))
                                Dim newRow2 As DataRow = dt.NewRow()
                                sumaColumna.Width = 45
                                sumaColumna.Height = 20
                                sumaColumna.TextMode = TextBoxMode.SingleLine
                                sumaColumna.ReadOnly = True
                                sumaColumna.Font.Size = 9
                                newRow2(fila.Cells.Count - 2) = sumaColumna.Text
                                dt.Rows.Add(newRow2)
                                cell = fila.Cells(fila.Cells.Count - 2)
                                cell.Controls.Add(sumaColumna)
                                textotemp = sumaColumna.Text
                                cell.Text = Convert.ToString(ponderacionExpoRiesgo)
                                cell.ForeColor = Drawing.Color.DarkGreen
                            End If


                            If columna = fila.Cells.Count - 4 Then
                                ' The ranking from the service is kept by RankingPorFila when it
                                ' is positive.
                                Dim rankingExpoRiesgo As Integer = servicio.ObtenerRankingFactorPorExpoARiesgo(CInt(fila.Cells(0).Text), CInt(Request("idEmpresaAuditada")), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                                Dim newRow3 As DataRow = dt.NewRow()
                                sumaColumna.Width = 45
                                sumaColumna.Height = 20
                                sumaColumna.TextMode = TextBoxMode.SingleLine
                                sumaColumna.ReadOnly = True
                                sumaColumna.Font.Size = 10
                                newRow3(fila.Cells.Count - 1) = sumaColumna.Text
                                dt.Rows.Add(newRow3)
                                cell = fila.Cells(fila.Cells.Count - 1)
                                cell.Controls.Add(sumaColumna)
                                textotemp = sumaColumna.Text
                                cell.Text = Convert.ToString(rankingExpoRiesgo)
                                cell.ForeColor = Drawing.Color.DarkViolet
                            End If
                        End If
                    End If
                Next

                columna = 2
            End If
        Next

        ' The chart report receives the same audited entity, auditor company and fiscal year as
        ' the matrix.
        reporteGrafica = rvResultadosFactoresPorExpoRiesgo.Report
        reporteGrafica.IdEmpresa = CInt(Request("IdEmpresaAuditada"))
        reporteGrafica.IdEmpresaAuditora = CInt(Request("idEmpresa"))
        reporteGrafica.AnnoFiscal = CInt(Request("periodoFiscal"))

    End Sub

    ''' <summary>
    ''' Returns to the prioritization page, carrying the company, planning module, fiscal period and
    ''' user from the current query string.
    ''' </summary>
    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        Response.Redirect("VerPriorizacionEntidadSegunExpoARiesgo.aspx?IdEmpresa=" & Request("idEmpresa") & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

    End Sub
    ''' <summary>
    ''' A dropdown value of "2" opens the factor results report and "3" opens the category results
    ''' report; any other value stays on the page. The idEmpresa field has already been refreshed by
    ''' Page_Load, which runs before click handlers.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim reporte As String
        reporte = drpReportes.SelectedValue
        If reporte = CStr(2) Then
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosFactoresSegunExpoRiesgo.aspx?IdEmpresa=" & idEmpresa & "&IdEmpresaAuditada=" & Request("idEmpresaAuditada") & "&moduloplaneacion=" & Request("moduloplaneacion") & "&periodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idSector") & "&idUsuario=" & Request("idUsuario"))
        Else
            If reporte = CStr(3) Then
                Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoriaExternas.aspx?IdEmpresa=" & idEmpresa & "&IdEmpresaAuditada=" & Request("idEmpresaAuditada") & "&moduloplaneacion=" & Request("moduloplaneacion") & "&periodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idSector") & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
    End Sub

End Class
