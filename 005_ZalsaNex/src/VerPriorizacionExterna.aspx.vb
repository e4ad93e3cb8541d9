'*****************************************************************
'* Archvivo:         VerPriorizacionExterna.aspx.vb
'*
'* Descripcion: Clase que interactuá con la página web VerPriorizacionExterna.aspx.
'*
'*****************************************************************
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports System.Drawing
''' <summary>
''' Code-behind for an ASP.NET page. It works from the entity and fiscal period in the query string.
''' For the selected sector, it builds a matrix of exposure values with one row per company and one
''' column per risk category. It computes totals, percentages and rankings directly in the grid
''' cells. It also fills lists of company and category totals and passes parameters to four chart
''' reports. Every computed value is stored as cell text in gvMatriz, so the calculation routines
''' depend on its fixed layout and on being called in a set order.
''' </summary>
Public Class VerPriorizacionExterna
    Inherits BasePage

    'variables
    '''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Variables"
    'Definimos 
    Dim idEmpresa As Integer
    Dim numeroFilas As Integer
    Dim numeroColumnas As Integer
    Dim IdTrabajoAuditoriaimpacto As Integer

#End Region


    'pagina
    ''''''''''''''''''''''''''''''''
#Region "Pagina"
    ''' <summary>
    ''' Shows the view whose index is the clicked item's value and resets which tabs can be clicked
    ''' again. The charts are then reloaded so the report viewers get their parameters on this
    ''' postback too.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        'La propiedad Item es el indice del tab que almacenó la referencia
        'De esta manera cambiamos el aspecto y comportamiento de las fichas
        'por medio de de la propiedad Selectable en las ancestros de este
        'tab
        MultiView1.ActiveViewIndex = Integer.Parse(e.Item.Value)
        Dim i As Integer
        For i = 0 To MenuPestanas.Items.Count - 1
            ' The loop index is compared with the item value, a string, through VB's implicit
            ' conversion. The clicked tab is made non-selectable only when its value is 0 or 1;
            ' every other tab is made selectable. A clicked tab with any other value keeps its
            ' previous setting. Example: clicking the item with value "1" shows view 1, disables
            ' tab 1 and enables tab 0.
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then 'Cuando el tab sea 0 no mostraremos los datos la primera vez
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 1 Then 'Cuando el tab sea 1 no mostraremos los datos la primera vez
                    MenuPestanas.Items(i).Selectable = False
                End If

            Else
                MenuPestanas.Items(i).Selectable = True
            End If
        Next


        CargarGraficas()
    End Sub

    ''' <summary>
    ''' On the first request, sets the tab styles and the master page menu and breadcrumb. Only when
    ''' IdEmpresa is present does it load the sectors, matrix, lists, dropdowns and charts. On every
    ''' request, postbacks included, it reloads the fiscal period label and restores the idEmpresa
    ''' field from the label, because page fields start over on each request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            ' The IdEmpresa, PeriodoFiscal and idUsuario query string values are copied into the
            ' menu and breadcrumb parameters, with moduloplaneacion fixed to 2.
            CType(Me.Master, EncabezadoAudap).CargarMenuPlaneacionAnualExternas(Inicio:="040201", nivel:=8, parametros:="?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"), annoFiscal:=Request("PeriodoFiscal"), idEmpresa:=Request("IdEmpresa"))
            CType(Me.Master, EncabezadoAudap).RutaPagina("0402010203", "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            If IsNothing(Request("IdEmpresa")) = False Then


                ' Runs first because the fill methods below read drpSector.SelectedValue, which
                ' has a value only after the sector dropdown is bound. It also builds the matrix,
                ' which reads the entity id from the query string, so the idEmpresa field not
                ' being assigned yet does not change the matrix.
                CargarSectores()

                ' The entity id is kept in a label so it is carried across postbacks in view state
                ' and can restore the idEmpresa field.
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                idEmpresa = CInt(lblIdEmpresa.Text)

                ' Each dropdown is bound before the grid that reads its selection. The category
                ' dropdown comes before LlenarEmpresasdeCategoriaEspecifico, and the audited
                ' company dropdown before LlenarCategoriasdeEmpresaAuditoriaEspecifico.
                ' CargarGraficas runs last because it reads both selections.
                LlenarEmpresasAuditoria()
                LlenarCategoriasRiesgo()
                LlenarCategoriasEspecifico()
                LlenarEmpresasdeCategoriaEspecifico()
                LlenarEmpresasAuditadas()
                LlenarCategoriasdeEmpresaAuditoriaEspecifico()
                CargarGraficas()

            End If
        End If
        ' Runs on every request; the query string text becomes the Integer parameter by implicit
        ' conversion.
        CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
        ' After a postback the field starts again at 0, so it is refilled from the label whenever
        ' the label has text.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    ' Método para cargar las gráficas 
    '-----------------------------------------------------------------------------------
    Sub CargarGraficas()
        ' Each of the four report viewers receives the same entity id, sector and fiscal year and
        ' is made visible. The third also gets the selected audited company, and the fourth the
        ' selected risk category. Each Report object is assigned to a variable of its specific
        ' report type so its parameter properties can be set.
        Dim rvFactoresNivSegMPA1 As Com.Alvozo.Reportes.ReporteGraficaExpoRiesgoEmpresaporEmpresa
        rvFactoresNivSegMPA1 = rvFactoresNivSegMPA.Report
        rvFactoresNivSegMPA1.IdEmpresa = CInt(Request("IdEmpresa"))
        rvFactoresNivSegMPA1.IdSector = CInt(drpSector.SelectedValue)
        rvFactoresNivSegMPA1.AnnoFiscal = CInt(Request("periodoFiscal"))
        rvFactoresNivSegMPA.Visible = True

        Dim rvFactoresNivSegCategoria1 As Com.Alvozo.Reportes.ReporteGraficaExpoRiesgoEmpresaporCategoriaExternas
        rvFactoresNivSegCategoria1 = rvFactoresNivSegCategoria.Report
        rvFactoresNivSegCategoria1.IdEmpresa = CInt(Request("IdEmpresa"))
        rvFactoresNivSegCategoria1.IdSector = CInt(drpSector.SelectedValue)
        rvFactoresNivSegCategoria1.AnnoFiscal = CInt(Request("periodoFiscal"))
        rvFactoresNivSegCategoria.Visible = True

        Dim rvGraficaTrabajosEspecificos1 As Com.Alvozo.Reportes.ReporteGraficaResultadosExpoARiesgosCategoriaEspecificoExternas
        rvGraficaTrabajosEspecificos1 = rvGraficaTrabajosEspecificos.Report
        rvGraficaTrabajosEspecificos1.IdEmpresa = CInt(Request("IdEmpresa"))
        rvGraficaTrabajosEspecificos1.IdSector = CInt(drpSector.SelectedValue)
        rvGraficaTrabajosEspecificos1.AnnoFiscal = CInt(Request("periodoFiscal"))
        ' Val turns an empty or non-numeric selection into 0, so a dropdown without items still
        ' passes a number.
        rvGraficaTrabajosEspecificos1.IdEmpresaAuditada = CInt(Val(drpEmpresaAuditada.SelectedValue))
        rvGraficaTrabajosEspecificos.Visible = True

        Dim rvGraficaCategoriasEspecificos1 As Com.Alvozo.Reportes.ReporteGraficaResultadosExpoARiesgosEmpresaEspecifico
        rvGraficaCategoriasEspecificos1 = rvGraficaCategoriasEspecificos.Report
        rvGraficaCategoriasEspecificos1.IdEmpresa = CInt(Request("IdEmpresa"))
        rvGraficaCategoriasEspecificos1.IdSector = CInt(drpSector.SelectedValue)
        rvGraficaCategoriasEspecificos1.AnnoFiscal = CInt(Request("periodoFiscal"))
        ' Same Val conversion: if the category dropdown has not been bound yet, the report
        ' receives 0.
        rvGraficaCategoriasEspecificos1.IdCategoriaRiesgo = CInt(Val(drpCategoriaRiesgoEspecifico.SelectedValue))
        rvGraficaCategoriasEspecificos.Visible = True
    End Sub
#End Region

    'Procedimientos que cargan los sectores y regeneran la matriz al cambiar de sector
    '''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Carga de sectores y matriz"
    ''' <summary>
    ''' Binds the sector dropdown, then builds and computes the matrix for the sector selected after
    ''' binding, which is the first item on the first load.
    ''' </summary>
    Protected Sub CargarSectores()
        Dim daoSectorEconomico As audDaoSectorEconomico
        Dim SectorEconomico As DsSectorEconomico
        daoSectorEconomico = New audDaoSectorEconomico
        ' The sectors come from the plan of the entity and fiscal period given in the query
        ' string.
        SectorEconomico = daoSectorEconomico.ConsultarSectorPlaneacionExternas(idEmpresa:=Request("idEmpresa"), annoFiscal:=Request("periodoFiscal"))

        Dim dataRowSector As DataRow

        ' Only the display text changes: each name is prefixed with its id, so id 3 named "Salud"
        ' shows as "3-Salud". The value field stays the plain id.
        For Each dataRowSector In SectorEconomico.Tables(0).Rows
            dataRowSector("nombreSector") = dataRowSector("idSector") & "-" & dataRowSector("nombreSector")
        Next

        drpSector.DataSource = SectorEconomico
        drpSector.DataTextField = SectorEconomico.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSector.DataValueField = SectorEconomico.TblSectorEconomico.idSectorColumn.ColumnName
        drpSector.DataBind()
        panelcontGrilla.Visible = True

        'Creamos la matriz
        CrearMatriz(idEmpresa)
        ' The totals run only when the grid has rows. The order matters: SumaImpactos writes the
        ' row sums that TotalesPoFila adds into the grand total. Both percentage routines divide
        ' by that total. RankingPorFila ranks the percentages written by PonderacionFactorRiesgo,
        ' so moving a call breaks the ones after it.
        If gvMatriz.Rows.Count > 0 Then
            SumaImpactos()
            TotalesPoFila()
            PonderacionClasesRiesgo()
            PonderacionFactorRiesgo()
            Rankingporcolumna()
            RankingPorFila()
        End If

    End Sub
    ''' <summary>
    ''' A non-empty sector rebuilds the matrix and then refreshes every list, dropdown and chart in
    ''' the same order as the first load. An empty selection only hides the matrix panel.
    ''' </summary>
    Protected Sub drpSector_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSector.SelectedIndexChanged
        If drpSector.SelectedValue <> "" Then
            panelcontGrilla.Visible = True
            'Creamos la matriz
            CrearMatriz(idEmpresa)
            If gvMatriz.Rows.Count > 0 Then
                SumaImpactos()
                TotalesPoFila()
                PonderacionClasesRiesgo()
                PonderacionFactorRiesgo()
                Rankingporcolumna()
                RankingPorFila()
            End If
            LlenarEmpresasAuditoria()
            LlenarCategoriasRiesgo()
            LlenarCategoriasEspecifico()
            LlenarEmpresasdeCategoriaEspecifico()
            LlenarEmpresasAuditadas()
            LlenarCategoriasdeEmpresaAuditoriaEspecifico()
            CargarGraficas()
        Else
            panelcontGrilla.Visible = False
        End If
    End Sub
#End Region


    'LLenado de la matriz con la suma de impactos de:....
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Llenado de la matriz con la suma de impactos"
    ''' <summary>
    ''' Each row's category cells are summed and the result is written into the first column after
    ''' the categories. Cells showing "&amp;nbsp;", the GridView's rendering of an empty value, are
    ''' skipped. When the For loop ends, columnas holds the last index plus one, which is the
    ''' row-sum column. Example: with 3 categories (columns 2 to 4, 8 cells) and values 3, 0 and 5,
    ''' the loop exits with columnas = 5 and cell 5 gets "8". The three summary rows have empty
    ''' category cells at this point, so they get "0".
    ''' </summary>
    Private Sub SumaImpactos()
        Dim fila As GridViewRow
        Dim columnas As Integer
        Dim acumuladorTotal As Decimal
        For Each fila In gvMatriz.Rows
            Dim acumuladorImpacto As Decimal = 0
            For columnas = 2 To fila.Cells.Count - 4 '2 es de donde empiezan las categorias, el count disminuye 3 columnas que son las sumatorias finales
                Dim valorimpacto As Decimal
                If fila.Cells(columnas).Text <> "&nbsp;" Then
                    valorimpacto = CType(fila.Cells(columnas).Text, System.Decimal)
                    If valorimpacto <> 0 Then
                        acumuladorImpacto += valorimpacto
                    End If
                End If
            Next
            fila.Cells(columnas).Text = CStr(acumuladorImpacto)
            fila.Cells(columnas).ForeColor = Drawing.Color.DarkOrange
            fila.Cells(columnas).Font.Bold = True
            acumuladorTotal += acumuladorImpacto

        Next

    End Sub
#End Region

    'Suma vertical de la matriz (Totales por columna) 
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Suma impactos de categorias de riesgo por Fila (Vertical) de la matriz"
    ''' <summary>
    ''' Produces the grand total and fixes the labels of the summary corner. numColumnas is the
    ''' row-sum column, and the outer loop sums each column from the first category up to it, over
    ''' company rows only (0 to Rows.Count - 4). After the inner loop, celdas is the index of the
    ''' sum row. Every pass writes into that row's same row-sum cell, so the last pass remains: the
    ''' total of the row sums. Example: row sums 8 and 12 leave 20 there.
    ''' </summary>
    Private Sub TotalesPoFila()
        Dim numColumnas As Integer
        Dim numeroFilas As Integer
        Dim celdas As Integer
        Dim acumuladorTotal As Decimal = 0
        numColumnas = gvMatriz.Rows(0).Cells.Count - 3 ' - 3 porque son las suma de impactos de cada riesgo

        For maxcolumnas = 2 To numColumnas ' 2 es de donde empiezan las categorias riesgo 
            Dim Sumatoria As Decimal = 0
            For celdas = 0 To gvMatriz.Rows.Count - 4
                ' Row 0's type is tested on every cell, so the test gives the same result
                ' throughout.
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(celdas).Cells(maxcolumnas).Text <> "&nbsp;" Then
                        Dim valorimpacto As Decimal = CType(gvMatriz.Rows(celdas).Cells(maxcolumnas).Text, System.Decimal)
                        Sumatoria = Sumatoria + valorimpacto
                    End If
                End If
            Next

            gvMatriz.Rows(celdas).Cells(numColumnas).Text = CStr(Sumatoria)
            gvMatriz.Rows(celdas).Cells(numColumnas).ForeColor = Drawing.Color.DarkOrange
            gvMatriz.Rows(celdas).Cells(numColumnas).Font.Bold = True
            acumuladorTotal += Sumatoria
            ' Styles the sum row cell of the current column; its value is written later by
            ' PonderacionClasesRiesgo.
            gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(maxcolumnas).ForeColor = Drawing.Color.DarkOrange
            gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(maxcolumnas).Font.Bold = True

        Next

        ' Writes "100" into the sum row's percentage cell and into the percentage row's sum cell,
        ' and clears the ranking row's sum cell. The grand total in the sum row's row-sum cell is
        ' not touched, and the percentage routines read it from there.
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
    End Sub
#End Region

    'Suma ponderacion Clases de riesgo por Fila
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Ponderacion por Clase de riesgo (acumulado por filas)"
    ''' <summary>
    ''' For each category column, writes the column total over company rows into the sum row. It
    ''' writes the column's share of the grand total into the percentage row as a percentage rounded
    ''' to two decimals. The grand total comes from the sum row's row-sum cell set by TotalesPoFila,
    ''' so this must run after it. Example: a column total of 5 with a grand total of 20 gives 25; a
    ''' grand total of 0 writes 0 instead of dividing.
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()
        Dim acumuladorTotal As Decimal = 0

        Dim numColumnas As Integer
        Dim numeroFilas As Integer
        Dim filas As Integer
        ' Cells.Count - 4 is the last category column; the three result columns follow it.
        numColumnas = gvMatriz.Rows(0).Cells.Count - 4 ' - 3 porque son las suma de impactos de cada riesgo
        Dim TotalFilaPorColumna(numColumnas) As Decimal
        For columnas = 2 To numColumnas ' 2 es de donde empiezan las categorias riesgo
            Dim Sumatoria As Decimal = 0
            ' When this loop ends, filas is the index of the sum row (the first row after the
            ' companies), and filas + 1 is the percentage row.
            For filas = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then

                    If gvMatriz.Rows(filas).Cells(columnas).Text <> "&nbsp;" Then
                        Dim valorimpacto As Decimal = CType(gvMatriz.Rows(filas).Cells(columnas).Text, Decimal)
                        Sumatoria = Sumatoria + valorimpacto
                    End If
                End If
            Next
            'Acumulado Total por Columna de categorias riesgo.
            gvMatriz.Rows(filas).Cells(columnas).Text = CStr(Sumatoria)
            gvMatriz.Rows(filas).Cells(columnas).ForeColor = Color.Red

            Dim totalGeneral As Double = CDbl(gvMatriz.Rows(filas).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text)
            gvMatriz.Rows(filas + 1).Cells(columnas).Text = If(totalGeneral = 0, 0.0, Math.Round((Sumatoria * 100) / totalGeneral, 2))
            gvMatriz.Rows(filas + 1).Cells(columnas).ForeColor = Color.Red

        Next
    End Sub
#End Region

    'Suma ponderacion Factor de riesgo por Fila
    ''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Ponderacion factor riesgo (acumulado paro cada categoria de riesgo)"
    ''' <summary>
    ''' For each company row, writes the row's share of the grand total, rounded to two decimals,
    ''' into the percentage column (Cells.Count - 2). The row sum is recomputed from the category
    ''' cells, not read from the row-sum column. Skipping zeros does not change the sum. Example: a
    ''' row summing 8 with a grand total of 20 gets 40; a grand total of 0 writes 0.
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim acumuladorTotal As Decimal
        For filas = 0 To gvMatriz.Rows.Count - 4

            Dim Sumatoria As Decimal = 0
            For columnas = 2 To gvMatriz.Rows(0).Cells.Count - 4
                If gvMatriz.Rows(filas).Cells(columnas).Text <> "&nbsp;" Then
                    Dim valorimpacto As Decimal = CType(gvMatriz.Rows(filas).Cells(columnas).Text, Decimal)
                    If valorimpacto <> 0 Then
                        Sumatoria += valorimpacto
                    End If
                End If
                'Sumas totales de Factores riesgo, columna de ponderacion.
            Next
            ' The grand total is read from the sum row's row-sum cell written by TotalesPoFila.
            Dim totalImpactos As Decimal = CType(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text, Decimal)
            gvMatriz.Rows(filas).Cells(gvMatriz.Rows(filas).Cells.Count - 2).Text = If(totalImpactos = 0, 0D, Math.Round(((Sumatoria * 100) / totalImpactos), 2))
            gvMatriz.Rows(filas).Cells(gvMatriz.Rows(filas).Cells.Count - 2).ForeColor = Color.Red
            acumuladorTotal += Sumatoria
        Next

    End Sub
#End Region
    'Ranking por Filas
    '''''''''''''''''''''''''''''''''''''''''''
#Region "Ranking por Columna"

    ''' <summary>
    ''' Ranks the category columns by total, writing 1 for the largest into the ranking row. Column
    ''' totals are recomputed, rewritten to the sum row and collected in an array with one slot per
    ''' category, then sorted in descending order. Each sorted value goes to the first unranked
    ''' column, left to right, whose total equals it, so equal totals get consecutive ranks in
    ''' column order. Example: totals 5, 9, 5 sort to 9, 5, 5, and the middle column gets 1, the
    ''' first 2 and the third 3.
    ''' </summary>
    Private Sub Rankingporcolumna()
        Dim numColumnas As Integer
        Dim filas As Integer
        Dim acumuladorTotal As Decimal
        numColumnas = gvMatriz.Rows(0).Cells.Count - 4 ' - 3 porque son las suma de impactos de cada riesgo
        ' An upper bound of numColumnas - 2 gives indices 0 to N - 1 for category columns 2 to N +
        ' 1, so column c is stored at c - 2.
        Dim TotalPorColumna(numColumnas - 2) As Decimal

        For columnas = 2 To numColumnas ' 2 es de donde empiezan las categorias riesgo
            Dim Sumatoria As Decimal = 0
            For filas = 0 To gvMatriz.Rows.Count - 4

                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(filas).Cells(columnas).Text <> "&nbsp;" Then
                        Dim valorimpacto As Decimal = CType(gvMatriz.Rows(filas).Cells(columnas).Text, System.Decimal)
                        Sumatoria = Sumatoria + valorimpacto
                    End If
                End If
            Next
            gvMatriz.Rows(filas).Cells(columnas).Text = CStr(Sumatoria)

            TotalPorColumna(columnas - 2) = Sumatoria

        Next
        ' Sort followed by Reverse gives descending order, so position 0 holds the largest total.
        Array.Sort(TotalPorColumna)
        Array.Reverse(TotalPorColumna)
        Dim newRow As GridViewRow = gvMatriz.Rows(gvMatriz.Rows.Count - 3)
        Dim rowRanking As GridViewRow = gvMatriz.Rows(gvMatriz.Rows.Count - 1)
        Dim contador As Integer = 0

        For posicion = 0 To TotalPorColumna.Length - 1
            For columna = 2 To newRow.Cells.Count - 4
                ' The sum row text compared here is the total this routine has just written.
                If CType(newRow.Cells(columna).Text, Decimal) = TotalPorColumna(posicion) Then
                    ' An unranked cell shows "&nbsp;". A value above 0 means the column already
                    ' has a rank, so Continue For tries the next column and a tied value moves on
                    ' to it.
                    If rowRanking.Cells(columna).Text <> "&nbsp;" Then
                        If CType(rowRanking.Cells(columna).Text, Decimal) > 0 Then
                            Continue For
                        End If
                    End If

                    rowRanking.Cells(columna).Text = CStr(posicion + 1)
                    rowRanking.Cells(columna).ForeColor = Drawing.Color.DarkRed
                    rowRanking.Cells(columna).Font.Bold = True
                    Exit For
                End If

            Next
        Next

    End Sub
#End Region

    'Ranking Por columna
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "Ranking por Fila"
    ''' <summary>
    ''' Ranks the company rows by the percentage PonderacionFactorRiesgo wrote at Cells.Count - 2,
    ''' writing 1 for the largest into the last column. Values are rounded to two decimals both when
    ''' collected and when compared, then sorted in descending order. Each value goes to the first
    ''' unranked row with an equal percentage, so ties get consecutive ranks from top to bottom.
    ''' Example: percentages 40 and 60 give the second row rank 1 and the first rank 2.
    ''' </summary>
    Private Sub RankingPorFila()
        ' Rows.Count - 4 is the index of the last company row, so the array has one element per
        ' company.
        Dim TotalesPorFila(gvMatriz.Rows.Count - 4) As Decimal
        For filas = 0 To gvMatriz.Rows.Count - 4
            TotalesPorFila(filas) = Math.Round(CType(gvMatriz.Rows(filas).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text, Decimal), 2)

        Next
        Array.Sort(TotalesPorFila)
        Array.Reverse(TotalesPorFila)
        Dim contador As Integer = 0

        'montos para rankear por filas

        For posicion = 0 To TotalesPorFila.Length - 1
            For filaMatriz = 0 To gvMatriz.Rows.Count - 4
                If Math.Round(CType(gvMatriz.Rows(filaMatriz).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text, Decimal), 2) = Math.Round(TotalesPorFila(posicion), 2) Then
                    ' An unranked cell shows "&nbsp;". A row already ranked is passed over, so a
                    ' tied value moves on to the next matching row.
                    If gvMatriz.Rows(filaMatriz).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = "&nbsp;" Then

                        gvMatriz.Rows(filaMatriz).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = posicion + 1
                        gvMatriz.Rows(filaMatriz).Cells(gvMatriz.Rows(0).Cells.Count - 1).ForeColor = Drawing.Color.DarkRed
                        gvMatriz.Rows(filaMatriz).Cells(gvMatriz.Rows(0).Cells.Count - 1).Font.Bold = True
                        Exit For
                    End If
                End If

            Next
        Next

    End Sub
#End Region


    ''' <summary>
    ''' Shows the fiscal period as the FechaInicio and FechaFin of the first row returned for the
    ''' given fiscal year, joined by a hyphen.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim ServicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAnualAuditoria As New audDaoPlanAnualAuditoria
        Dim SectorEconomico As DataSet = daoPlanAnualAuditoria.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = SectorEconomico.Tables(0).Rows(0)("FechaInicio") & "-" & SectorEconomico.Tables(0).Rows(0)("FechaFin")

    End Sub
    ''' <summary>
    ''' Shows the name from the first row loaded for the entity; when no row comes back, the label
    ''' is hidden instead.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim serviciosConfiguracionEmpresa As IConfiguracionEmpresa
        serviciosConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa

        dsEmpresa = serviciosConfiguracionEmpresa.CargarEmpresa(idEmpresa)
        If dsEmpresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa

        Else
            lblNombreEmpresa.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Layout built here and relied on by every total routine, for N categories and M companies.
    ''' Columns: 0 is the id, 1 the name, 2 to N + 1 the categories, N + 2 the row sum, N + 3 the
    ''' row percentage and N + 4 the row rank. Rows: 0 to M - 1 are companies, then the sum row (M),
    ''' the percentage row (M + 1) and the ranking row (M + 2). Example: 3 categories and 2
    ''' companies give 8 columns and 5 rows. Without companies or categories, nothing is bound.
    ''' </summary>
    Private Sub CrearMatriz(ByVal idEmpresa As Integer)
        'Método  para desplegar en la pantalla la matriz de peso con sus riesgos en base al sector a evaluar
        '
        'Cargamos los servicios
        Dim serviciosPlaneacionAuditoria As IaudPlaneacionAuditoria
        Dim serviciosConfiguracionEmpresa As IaudConfiguracionEmpresa
        Dim serviciosModeloRiesgo As audDaoModeloRiesgo
        'Definimos los parámetros que sólo se obtienen de la matriz 
        Dim EmpresasPerteneceSector As DsEmpresa
        'Obtenemos las empresas que pertenecen al sector
        serviciosPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        'para filtrar 
        serviciosConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        serviciosModeloRiesgo = New audDaoModeloRiesgo
        ' These are the companies of the selected sector for the entity and period, one per matrix
        ' row. LlenarEmpresasAuditadas makes the same call, so the audited company dropdown lists
        ' the same companies.
        EmpresasPerteneceSector = serviciosPlaneacionAuditoria.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(drpSector.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"))
        'Checar la consulta para que te muestre únicamente las empresas y categorias que van con ese sector 
        If EmpresasPerteneceSector.TblEmpresa.Rows.Count > 0 Then
            'Obtenemos las categorias asociadas al sector 
            Dim categoriasSector As DsCategoriaRiesgo
            ' Categories come from the risk model for the entity, period and moduloplaneacion in
            ' the query string. Each becomes a column in the order returned, and that order is
            ' also used below to find each cell's category id.
            categoriasSector = serviciosModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")

            If EmpresasPerteneceSector.TblEmpresa.Rows.Count > 0 And categoriasSector.TblCategoriaRiesgo.Rows.Count > 0 Then
                'Creamos una tabla
                Dim newDt As DataTable = New DataTable
                ' Creando columnas
                Dim tipoColumnaEntera As Type = Type.GetType("System.Int32")
                Dim tipoColumnaCadena As Type = Type.GetType("System.String")

                ' The two leading columns are named with one and two spaces so their headers
                ' render blank.
                Dim primeraColumnaId As String = " "
                Dim primeraColumnaNombre As String = "  "
                Dim primerColumna As String = "  "

                newDt.Columns.Add(primeraColumnaId, tipoColumnaEntera)
                newDt.Columns.Add(primeraColumnaNombre, tipoColumnaCadena)

                Dim i As Integer = 0
                For Each categoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow In categoriasSector.TblCategoriaRiesgo
                    ' Columns are named after the category descriptions. DataTable column names
                    ' must be unique, so two categories with the same description make Add throw a
                    ' DuplicateNameException.
                    newDt.Columns.Add(categoria.descripcionCategoria, tipoColumnaCadena)
                Next
                'INICIO totales

                Dim totalCategoriasNumeroColumna As Integer
                ' Indices of the three result columns: two leading columns plus N categories. For
                ' example, 3 categories give 5, 6 and 7. The columns are added unnamed, so
                ' DataTable gives them default names.
                totalCategoriasNumeroColumna = categoriasSector.TblCategoriaRiesgo.Count + 2
                newDt.Columns.Add()
                Dim SumaImpactoExpoRiesgosColumna As Integer
                SumaImpactoExpoRiesgosColumna = categoriasSector.TblCategoriaRiesgo.Count + 3
                newDt.Columns.Add()
                Dim RankingColumna As Integer
                RankingColumna = categoriasSector.TblCategoriaRiesgo.Count + 4
                newDt.Columns.Add()
                'FIN totales


                'fin encabezado
                'Fin para las columnas leyendas 

                For Each empresa As DsEmpresa.TblEmpresaRow In EmpresasPerteneceSector.TblEmpresa
                    Dim newRowEmpresas As DataRow = newDt.NewRow()
                    newRowEmpresas(primeraColumnaId) = empresa.idEmpresa
                    newRowEmpresas(primeraColumnaNombre) = empresa.nombreEmpresa

                    newDt.Rows.Add(newRowEmpresas)


                Next

                'Raglon suma de esas tres leyendas 
                'tipos
                Dim columnaTablaSumaImpactoExRiesgos As Integer = EmpresasPerteneceSector.TblEmpresa.Count + 2
                ' The three summary rows are appended after the companies, with only the name
                ' column filled from the "Idioma" global resources. Their id stays null and
                ' renders as "&nbsp;", which the cell loop below uses to skip them. The total
                ' routines find these rows by position, as the last three.
                Dim rowSumatoriaImpactoExpoRiesgo As DataRow = newDt.NewRow()
                rowSumatoriaImpactoExpoRiesgo(primeraColumnaNombre) = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo")))
                newDt.Rows.Add(rowSumatoriaImpactoExpoRiesgo)

                'Segundo renglon 
                Dim columnaPonderacion As Integer = EmpresasPerteneceSector.TblEmpresa.Count + 3
                Dim rowPonderacion As DataRow = newDt.NewRow()
                rowPonderacion(primeraColumnaNombre) = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblPonderacion")))
                newDt.Rows.Add(rowPonderacion)

                Dim columnaRanking As Integer = EmpresasPerteneceSector.TblEmpresa.Count + 4
                Dim rowRanking As DataRow = newDt.NewRow()
                rowRanking(primeraColumnaNombre) = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblRanking")))
                newDt.Rows.Add(rowRanking)


                ' Binding creates the grid rows; the header texts and cell values below are set on
                ' those rows after DataBind.
                gvMatriz.DataSource = newDt

                'Necesita bindearse (Agruparse o vincularse) antes de RowDataBound.
                gvMatriz.DataBind()



                '-- 
                gvMatriz.HeaderRow.Cells(0).Visible = True
                gvMatriz.HeaderRow.Cells(1).Visible = True

                'Total de columnas de categorias agregados mas 2 columnas  mas 2
                gvMatriz.HeaderRow.Cells(totalCategoriasNumeroColumna).Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo")))
                gvMatriz.HeaderRow.Cells(totalCategoriasNumeroColumna).Visible = True

                'Encabezado a la tabla totales porcentajes
                gvMatriz.HeaderRow.Cells(SumaImpactoExpoRiesgosColumna).Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblPonderacion")))
                gvMatriz.HeaderRow.Cells(SumaImpactoExpoRiesgosColumna).Visible = True

                gvMatriz.HeaderRow.Cells(RankingColumna).Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblRanking")))
                gvMatriz.HeaderRow.Cells(RankingColumna).Visible = True

                gvMatriz.Width = "650"

                'Definimos eventos y validaciones para las filas y sus celdas
                For Each fila As GridViewRow In gvMatriz.Rows
                    ' For each company row, every category cell is filled with the value stored
                    ' for that company, category, sector, entity and fiscal period.
                    If fila.RowType = DataControlRowType.DataRow Then

                        'Creamos el control linkbutton antes del foreach de las celdas
                        Dim lb As New LinkButton()
                        ' Nota: si lb se declara dentro del foreach, todas las filas se redibujan
                        ' en la última definida.


                        'Hacemos visibles las 2 primeras columnas
                        fila.Cells(0).Visible = True

                        fila.Cells(0).Font.Bold = True
                        fila.Cells(1).Font.Bold = True
                        Dim SumaRiesgo As Decimal = 0
                        For i = 2 To fila.Cells.Count - 4 '4 asegura que sólo se consideren las categorias de riesgo excluyendo los acumulados

                            ' Summary rows show "&nbsp;" in the id cell, so their category cells
                            ' stay empty for the total routines to fill.
                            If fila.Cells(0).Text <> "&nbsp;" Then

                                Dim Cell As TableCell = fila.Cells(i)
                                Dim textboxImpacto As New TextBox()

                                textboxImpacto.Width = 45
                                textboxImpacto.Height = 17
                                textboxImpacto.TextMode = TextBoxMode.SingleLine
                                Cell.Controls.Add(textboxImpacto)

                                Dim Etiqueta As New Label()
                                ' The category is found by position: cell i matches category row i
                                ' - 2, because the columns were added in the same order.
                                Etiqueta.Text = categoriasSector.TblCategoriaRiesgo(i - 2).idCategoriaRiesgo
                                Etiqueta.Visible = False
                                Cell.Controls.Add(Etiqueta)
                                Dim historicoPlan As New audDaoHistoricoExpoARiesgosFactor
                                Dim priorizaEmpresas As DsHistoricoPlan
                                ' The company id used in the lookup is the text of the row's first
                                ' cell.
                                priorizaEmpresas = historicoPlan.ConsultarValoresMatrizPlanAnualporEmpresa(Request("periodoFiscal"), Etiqueta.Text, fila.Cells(0).Text, drpSector.SelectedValue, Request("idEmpresa"))
                                Dim priorizaValor As String = ""

                                ' A row with a null total counts as 0. When several rows come
                                ' back, the cell keeps the last value while SumaRiesgo adds them
                                ' all. When none come back, priorizaValor stays an empty string.
                                For Each empresas As DsHistoricoPlan.TblHistoricoPlanRow In priorizaEmpresas.TblHistoricoPlan
                                    ' an entity of the plan with no exposure yet (a factor unanswered) has a NULL total: 0
                                    priorizaValor = If(empresas.IstotalNull, 0D, Math.Round(empresas.total, 2))
                                    SumaRiesgo = SumaRiesgo + Convert.ToDecimal(priorizaValor)
                                Next

                                textboxImpacto.Text = priorizaValor

                                textboxImpacto.ReadOnly = True
                                textboxImpacto.Font.Size = 10
                                Dim factordeRiesgo As New TextBox
                                factordeRiesgo.Text = Math.Round(SumaRiesgo, 2)
                                ' The cell text is what SumaImpactos and the other total routines
                                ' parse as this cell's value.
                                Cell.Text = Convert.ToString(priorizaValor)
                            End If

                        Next

                        i = 2

                    End If
                Next

            End If
        End If

    End Sub
    
    ''' <summary>
    ''' Redirects to the matrix report chosen in drpReportes. Value 2 opens the per-company report
    ''' and 3 the per-category one; both pass the entity, sector, fiscal period and user, with
    ''' moduloplaneacion set to 1. Any other value leaves the page as it is. The string value is
    ''' matched to the numeric cases by implicit conversion.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        'Procedimiento que selecciona el reporte de planeación de auditoría que se desea visualizar.
        'El valor de los casos corresponden a los que identifican al tipo de reporte en la base de datos 
        Dim numeroReporte As String
        numeroReporte = drpReportes.SelectedValue

        Select Case numeroReporte
            'Trabajos con puntuación en la ejecución
            Case 2

                Response.Redirect("../Reportes/audPlaneacionAuditoria/MatrizPlanAnualporSectorEmpresa.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdSector=" + drpSector.SelectedValue + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            Case 3
                Response.Redirect("../Reportes/audPlaneacionAuditoria/MatrizPlanAnualporSectorCategoria.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdSector=" + drpSector.SelectedValue + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            Case Else

        End Select


    End Sub
    ''' <summary>
    ''' Binds the per-company totals of the selected sector to gvListaTrabajos. Each row's
    ''' ponderacion is set to the sum of the total column over all rows, converted to a whole
    ''' number, so every row carries the same overall sum. Example: totals 3 and 5 give ponderacion
    ''' 8 on both rows. With no rows the loop body never runs, so Compute is not called.
    ''' </summary>
    Private Sub LlenarEmpresasAuditoria()
        Dim daoHistorico As New audDaoHistoricoExpoARiesgosFactor
        Dim priorizaEmpresas As DsHistoricoPlan
        priorizaEmpresas = daoHistorico.reporteConsultarValoresMatrizPlanAnualporEmpresa(Request("periodoFiscal"), drpSector.SelectedValue, Request("idEmpresa"))

        For Each empresas As DsHistoricoPlan.TblHistoricoPlanRow In priorizaEmpresas.TblHistoricoPlan
            empresas.ponderacion = CType(priorizaEmpresas.TblHistoricoPlan.Compute("sum(total)", "").ToString, System.Int32)
        Next


        gvListaTrabajos.DataSource = priorizaEmpresas
        gvListaTrabajos.DataBind()
        gvListaTrabajos.Visible = True

    End Sub
    ''' <summary>
    ''' Works like LlenarEmpresasAuditoria but uses the per-category query with 0 as its second
    ''' argument, and binds to gvListaCategorias. Every row again gets the sum of all totals as its
    ''' ponderacion.
    ''' </summary>
    Private Sub LlenarCategoriasRiesgo()
        Dim daoHistorico As New audDaoHistoricoExpoARiesgosFactor
        Dim priorizaEmpresas As DsHistoricoPlan
        priorizaEmpresas = daoHistorico.reporteConsultarValoresMatrizPlanAnualporEmpresaycategoria(Request("periodoFiscal"), 0, drpSector.SelectedValue, Request("idEmpresa"))

        For Each empresas As DsHistoricoPlan.TblHistoricoPlanRow In priorizaEmpresas.TblHistoricoPlan
            empresas.ponderacion = CType(priorizaEmpresas.TblHistoricoPlan.Compute("sum(total)", "").ToString, System.Int32)
        Next
        gvListaCategorias.DataSource = priorizaEmpresas
        gvListaCategorias.DataBind()
        gvListaCategorias.Visible = True

    End Sub
    ''' <summary>
    ''' Binds the same categories used for the matrix columns (same call and arguments), with the
    ''' description as text and the id as value. LlenarEmpresasdeCategoriaEspecifico and
    ''' CargarGraficas read the selection.
    ''' </summary>
    Private Sub LlenarCategoriasEspecifico()
        '
        'Despliega todas las categorias de riesto asociadas al modelo de riesgo en el drop de riesgos
        'Cargamos los servicios
        Dim serviciosAudModeloRiesgo As audDaoModeloRiesgo
        'Definimos los parámetros que sólo se obtienen de la matriz 
        Dim CategoriasSector As DsCategoriaRiesgo
        'Obtenemos las empresas que pertenecen al sector
        serviciosAudModeloRiesgo = New audDaoModeloRiesgo

        CategoriasSector = serviciosAudModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")), "")

        drpCategoriaRiesgoEspecifico.DataSource = CategoriasSector
        drpCategoriaRiesgoEspecifico.DataTextField = CategoriasSector.TblCategoriaRiesgo.descripcionCategoriaColumn.ColumnName
        drpCategoriaRiesgoEspecifico.DataValueField = CategoriasSector.TblCategoriaRiesgo.idCategoriaRiesgoColumn.ColumnName
        drpCategoriaRiesgoEspecifico.DataBind()
    End Sub
    Private Sub LlenarEmpresasdeCategoriaEspecifico()
        Dim historicoPlan As New audDaoHistoricoExpoARiesgosFactor
        Dim priorizaEmpresas As DataSet
        ' Val gives 0 when no category is selected, and the sector and entity match the matrix.
        priorizaEmpresas = historicoPlan.ConsultarPriorizacionporCategoriaExternas(Val(drpCategoriaRiesgoEspecifico.SelectedValue), Request("idEmpresa"), drpSector.SelectedValue, Request("periodoFiscal"))
        gvListaTrabajosEspecifico.DataSource = priorizaEmpresas
        gvListaTrabajosEspecifico.DataBind()
        gvListaTrabajosEspecifico.Visible = True

    End Sub
    Private Sub LlenarCategoriasdeEmpresaAuditoriaEspecifico()
        Dim historicoPlan As New audDaoHistoricoExpoARiesgosFactor
        Dim priorizaCategorias As DataSet
        ' Val gives 0 when no audited company is selected, so the grid is queried with company 0.
        priorizaCategorias = historicoPlan.ConsultarPriorizacionporEmpresaExternas(Val(drpEmpresaAuditada.SelectedValue), Request("idEmpresa"), drpSector.SelectedValue, Request("periodoFiscal"))
        gvCategoriasEspecifico.DataSource = priorizaCategorias
        gvCategoriasEspecifico.DataBind()
        gvCategoriasEspecifico.Visible = True

    End Sub
    ''' <summary>
    ''' Fills the audited company dropdown with the companies that form the matrix rows, using the
    ''' name as text and the id as value.
    ''' </summary>
    Private Sub LlenarEmpresasAuditadas()
        Dim serviciosPlaneacionAuditoria As IaudPlaneacionAuditoria
        Dim EmpresasSector As DsEmpresa
        serviciosPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        EmpresasSector = serviciosPlaneacionAuditoria.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(drpSector.SelectedValue, Request("idEmpresa"), Request("periodoFiscal"))

        drpEmpresaAuditada.DataSource = EmpresasSector
        drpEmpresaAuditada.DataTextField = EmpresasSector.TblEmpresa.nombreEmpresaColumn.ColumnName
        drpEmpresaAuditada.DataValueField = EmpresasSector.TblEmpresa.idEmpresaColumn.ColumnName
        drpEmpresaAuditada.DataBind()

    End Sub

   
    ''' <summary>
    ''' A new category refreshes only the category grid and the charts; the matrix and the other
    ''' lists keep their content.
    ''' </summary>
    Protected Sub drpCategoriaRiesgoEspecifico_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpCategoriaRiesgoEspecifico.SelectedIndexChanged
        LlenarEmpresasdeCategoriaEspecifico()
        CargarGraficas()
    End Sub

    

    ''' <summary>
    ''' A new audited company refreshes only its category grid and the charts.
    ''' </summary>
    Protected Sub drpEmpresaAuditada_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpEmpresaAuditada.SelectedIndexChanged
        LlenarCategoriasdeEmpresaAuditoriaEspecifico()
        CargarGraficas()
    End Sub

    ''' <summary>
    ''' Opens the per-company report with the selected audited company, sector, fiscal period and
    ''' user. Unlike the other redirects, it passes on the moduloplaneacion value from the query
    ''' string.
    ''' </summary>
    Protected Sub btnReportePerfilTrabajo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReportePerfilTrabajo.Click

        Response.Redirect("~/Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoriaExternas.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdEmpresaAuditada=" + drpEmpresaAuditada.SelectedValue + "&moduloplaneacion=" + Request("moduloplaneacion") + "&periodoFiscal=" + Request("PeriodoFiscal") + "&idSector=" + drpSector.SelectedValue + "&idUsuario=" + Request("idUsuario"))


    End Sub

    ''' <summary>
    ''' Opens the per-category report with the selected category and sector, with moduloplaneacion
    ''' fixed to 2.
    ''' </summary>
    Protected Sub btnReportePerfilCategoria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReportePerfilCategoria.Click

        Response.Redirect("~/Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoriaPerfildosExternas.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdCategoriaRiesgo=" + drpCategoriaRiesgoEspecifico.SelectedValue + "&IdSector=" + drpSector.SelectedValue + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))


    End Sub

End Class
