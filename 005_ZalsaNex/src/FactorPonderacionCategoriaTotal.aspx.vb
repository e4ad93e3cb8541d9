Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.audEdicionMatrizRelevancia
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports LocalizadorServicios = Com.Alvozo.LogicaNegocio.LocalizadorServicios

Partial Public Class FactorPonderacionCategoriaTotal
    Inherits BasePage

    ''' <summary>
    ''' Resolved company id, re-read from lblIdEmpresa on every request because page fields start
    ''' fresh with each request; btnReporte_Click relies on Page_Load having set it before the click
    ''' handler runs.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Set by CrearMatriz to the factor count plus one; the grid-walking methods below use
    ''' gvMatriz.Rows.Count instead.
    ''' </summary>
    Private numeroFilas As Integer
    Private numeroColumnas As Integer
    ''' <summary>
    ''' Assigned only on the first request, so on a postback it keeps its default of zero.
    ''' </summary>
    Private IdTrabajoAuditoriaimpacto As Integer


    ''' <summary>
    ''' Rebuilds and recomputes the whole matrix on every request, postbacks included, because text
    ''' boxes added in code are not re-created by the page on its own and the computed cells would
    ''' otherwise be lost.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The header, labels and process name are set only on the first load; after that the
        ' labels keep their text between requests and lblIdEmpresa carries the company id.
        If Not IsPostBack Then
            'Agregar menu.ascx
            Dim strRutaEncabezado As String
            Dim objEncabezado As EncabezadoAudap = Master
            strRutaEncabezado = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            objEncabezado.CargarMenuPlaneacionAnualInternas("040202", 8, strRutaEncabezado, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))

            'VERIFICA QUE NO TENGA NADA EN EL CAMPO EMPRESA
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                ' Reads the label after CargarNombreEmpresa has run, so when the company has an
                ' auditing company, that company's id is used from here on.
                idEmpresa = CInt(lblIdEmpresa.Text)
                CrearMatriz(idEmpresa)
                IdTrabajoAuditoriaimpacto = CInt(Request("IdTrabajoAuditoria"))
                ' Must follow the assignment of idEmpresa, since CargarNombreProcesoAuditado loads
                ' the company through that field and overwrites the name label set just before.
                CargarNombreProcesoAuditado(IdTrabajoAuditoriaimpacto, CInt(Request("IdTipoAuditoria")))

            End If
        End If
        ' Runs on every request, so PeriodoFiscal must be present in the query string on postbacks
        ' too.
        CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
            CrearMatriz(idEmpresa)
            ' Order matters: row totals, then column totals (which fill the grand-total cell),
            ' then the two weightings that divide by that grand total, then the two rankings that
            ' read the weighted cells.
            SumaImpactos()
            TotalesPoFila()
            PonderacionClasesRiesgo()
            PonderacionFactorRiesgo()
            Rankingporcolumna()
            RankingPorFila()
        End If

    End Sub

    ''' <summary>
    ''' Shows the fiscal period as the first result row's FechaInicio and FechaFin joined by a
    ''' hyphen; an empty result leaves no row to read and the call fails.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim planeacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAuditoria As New audDaoPlanAnualAuditoria


        Dim dsAnnoFiscal As DataSet = daoPlanAuditoria.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = dsAnnoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsAnnoFiscal.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    ''' <summary>
    ''' Builds the audited-process caption "NombreAuditoria:NombreTrabajoAuditoria" from the type
    ''' and work queries, falling back to the raw IdTrabajoAuditoria value when the work row has no
    ''' id; it returns the label text as an untyped value.
    ''' </summary>
    Private Function CargarNombreProcesoAuditado(ByVal IdTrabajoAuditoria As Integer, ByVal idtipoAuditoria As Integer)

        Dim ServicioCE As IaudConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsnombreProcesoAuditado As DsTrabajosAuditoria = ServicioCE.CargarProceso(IdTrabajoAuditoria)
        Dim dsnombreempresa As DsEmpresa = ServicioCE.CargarEmpresa(idEmpresa)
        Dim planeacionAuditoria As IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim dsTiposAuditoria As DsTiposAuditoria = planeacionAuditoria.ConsultarTiposAuditoria(idtipoAuditoria)

        ' Replaces the company name that CargarNombreEmpresa wrote, using the company loaded
        ' through the idEmpresa field.
        lblNombreEmpresa.Text = dsnombreempresa.TblEmpresa(0).nombreEmpresa


        If (dsnombreProcesoAuditado.TblTrabajosAuditoria(0).IsidTrabajoAuditoriaNull) Then
            lblProcesoAuditado.Text = Request("IdTrabajoAuditoria")
        Else
            lblProcesoAuditado.Text = dsTiposAuditoria.TipoAuditoria(0).NombreAuditoria + ":" + _
                                            dsnombreProcesoAuditado.TblTrabajosAuditoria(0).NombreTrabajoAuditoria

            lblProcesoAuditado.Visible = True
        End If
        Return (lblProcesoAuditado.Text)
    End Function

    ''' <summary>
    ''' Loads the company by id and writes its name; when the company has an auditing company,
    ''' lblIdEmpresa is switched to that company's id and the process label shows a localized prefix
    ''' plus the company name, which CargarNombreProcesoAuditado later overwrites.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

        If (dsEmpresa.TblEmpresa(0).IsidEmpresaAuditoraNull) Then

            lblIdEmpresa.Text = idEmpresa
        Else
            lblIdEmpresa.Text = dsEmpresa.TblEmpresa(0).idEmpresaAuditora
            lblProcesoAuditado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblProcesoAuditar")) + ": " + dsEmpresa.TblEmpresa(0).nombreEmpresa
            lblProcesoAuditado.Visible = True


        End If
        Return (lblIdEmpresa.Text)

    End Function

    ''' <summary>
    ''' Builds the matrix as a DataTable: two fixed columns for factor id and description, one
    ''' column per risk category, one row per risk factor. After binding, it adds an editable text
    ''' box and a hidden category-id label to each category cell. The code that follows treats the
    ''' last three columns and the last three rows as slots for totals, weightings and ranks.
    ''' </summary>
    Private Function CrearMatriz(ByVal idEmpresa As Integer)
        Dim servicio As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim planeacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoModeloRiesGo As New audDaoModeloRiesgo
        ' Categories are read straight from the query string, while factors are queried with both
        ' the resolved company id and the raw request company id.
        Dim dsCategoriasRiesgos As DsCategoriaRiesgo = daoModeloRiesGo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacionInterna(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"))
        Dim dsFactorRiesgo As DsFactorRiesgoProcesoAuditado = planeacionAuditoria.ConsultarFactoresRiesgoporTipoAuditoriaInterna(idEmpresa, Request("idTipoAuditoria"), CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        Dim nombreColumna As String
        numeroFilas = dsFactorRiesgo.TblFactorRiesgoProceso.Count + 1
        Dim tabla As New DataTable
        Dim typeInt As Type = System.Type.GetType("System.Int32")
        Dim typeString As Type = System.Type.GetType("System.String")
        ' The two fixed column names differ only in their number of spaces, because DataTable
        ' column names must be unique; category descriptions are used as column names, so two
        ' categories with the same description would clash.
        Dim dColIdFactorfinal As String = " "
        nombreColumna = "  "

        tabla.Columns.Add(dColIdFactorfinal, typeInt)
        tabla.Columns.Add(nombreColumna, typeString)
        Dim tamanoDescripcion As Integer = 0
        'Este metodo se utiliza para Ingresar en el datagrid las categorias de riesgo
        For Each categoriRiesgo As DsCategoriaRiesgo.TblCategoriaRiesgoRow In dsCategoriasRiesgos.TblCategoriaRiesgo
            tabla.Columns.Add(categoriRiesgo.descripcionCategoria, typeString)
        Next
        'Se cargan las filas datagrid con los factores de riesgo encontrados
        For Each factorRiesgo As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFactorRiesgo.TblFactorRiesgoProceso
            Dim newRow As System.Data.DataRow = tabla.NewRow()
            ' Column 0 holds the factor id; later steps read it back from the rendered cell text.
            newRow(dColIdFactorfinal) = factorRiesgo.idFactorRiesgo
            newRow(nombreColumna) = factorRiesgo.descripcionFactor
            tabla.Rows.Add(newRow)
        Next
        ''Carga en la grilla los datos obtenidos
        gvMatriz.DataSource = tabla
        gvMatriz.DataBind()
        gvMatriz.HeaderRow.Cells(0).Visible = True
        gvMatriz.HeaderRow.Cells(1).Visible = True
        For Each row As GridViewRow In gvMatriz.Rows
            Dim cell As TableCell
            Dim cellCounter As Integer
            If row.RowType = DataControlRowType.DataRow Then
                row.Cells(0).Visible = True
                row.Cells(0).Font.Bold = True
                row.Cells(1).Font.Bold = False
                ' Category cells start at index 2; the text box is added first so every other
                ' method can reach it as Controls(0).
                For cellCounter = 2 To row.Cells.Count - 1

                    cell = row.Cells(cellCounter)
                    Dim txtImpacto As New System.Web.UI.WebControls.TextBox
                    txtImpacto.Width = 40
                    txtImpacto.Height = 17
                    ' MaxLength only limits what a user can type; computed values written by the
                    ' code can be longer.
                    txtImpacto.MaxLength = 3
                    txtImpacto.BorderColor = Color.Transparent
                    txtImpacto.BorderStyle = BorderStyle.None
                    cell.Controls.Add(txtImpacto)
                    Dim myLabel As New Label
                    ' Cell index minus two gives the category's position, so column order must
                    ' match the category query order exactly.
                    myLabel.Text = dsCategoriasRiesgos.TblCategoriaRiesgo(cellCounter - 2).idModeloCategoria
                    myLabel.Visible = False
                    cell.Controls.Add(myLabel)
                    ' Looks up this category's weight for this factor by category id, factor id,
                    ' audit type, period and company.
                    Dim pesosCategoria As DsFactorRiesgoCategoriaProceso = planeacionAuditoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(CInt(myLabel.Text), CInt(row.Cells(0).Text), CInt(Request("idTipoAuditoria")), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                    Dim peso As Decimal = 0
                    ' If several weight rows come back, only the last one's value is kept; a null
                    ' weight counts as 0.
                    For Each categoria As DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow In pesosCategoria.TblFactorRiesgoCategoria
                        If categoria.IspesoCategoriaFactorNull() Then
                            peso = 0
                        Else
                            peso = CDec(categoria.pesoCategoriaFactor)
                        End If
                        ' The last three columns (total, weighting, rank) are shown in red, but
                        ' only when at least one weight row was returned.
                        If cellCounter = row.Cells.Count - 3 Then
                            txtImpacto.ForeColor = Color.Red
                        ElseIf cellCounter = row.Cells.Count - 2 Then
                            txtImpacto.ForeColor = Color.Red
                        ElseIf cellCounter = row.Cells.Count - 1 Then
                            txtImpacto.ForeColor = Color.Red
                        End If
                    Next
                    ' Rows whose factor id is not positive start at 0, so the total and rank slots
                    ' begin empty, and the ranking methods depend on that.
                    If row.Cells(0).Text > 0 Then
                        Dim pesosProceso As DsFactorRiesgoCategoriaProceso = planeacionAuditoria.ConsultarFactoresRiesgoPorProcesoPesoUnidad(Request("idTipoAuditoria"), Request("IdTrabajoAuditoria"), CInt(row.Cells(0).Text), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                        ' Impact is the category weight taken as a percentage of the factor's
                        ' process weight: a category weight of 25 and a pesoFactor of 40 give 0.25
                        ' × 40 = 10.00.
                        txtImpacto.Text = Math.Round((((peso / 100)) * CDec(pesosProceso.Tables(0).Rows(0).Item("pesoFactor"))), 2)
                    Else
                        txtImpacto.Text = 0
                    End If
                    txtImpacto.BackColor = Color.Transparent
                    txtImpacto.ReadOnly = False
                    txtImpacto.Font.Size = 10
                    Dim myLabel2 As New Label
                    myLabel2.Text = txtImpacto.Text
                Next
                cellCounter = 2
            End If
        Next
        Return tabla

    End Function
    ''' <summary>
    ''' Writes one vertical sum per column from 2 to the total column into the row at Rows.Count-3;
    ''' for the total column this yields the grand total that both weighting methods divide by.
    ''' </summary>
    Private Sub TotalesPoFila()
        Dim TotalImpacto As Decimal = 0
        Dim casillaTotal As Integer
        casillaTotal = gvMatriz.Rows(0).Cells.Count - 3
        Dim contadorFila As Integer
        Dim contadorColumnas As Integer
        ' Walks columns, despite the variable name; the inner loop walks rows from 0 to
        ' Rows.Count-3.
        For contadorFila = 2 To casillaTotal
            Dim total As Decimal = 0
            For totalCategorias = 0 To gvMatriz.Rows.Count - 3
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    Dim txtCasilla As TextBox = CType(gvMatriz.Rows(totalCategorias).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
                    total = CDec(total) + CDec(txtCasilla.Text)
                End If
            Next
            Dim totalVerticalcasilla As TextBox = CType(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
            totalVerticalcasilla.Text = CDec(total)
            TotalImpacto = CDec(TotalImpacto) + CDec(total)
        Next
    End Sub
    ''' <summary>
    ''' Writes each row's horizontal sum into the column at Cells.Count-3; every category cell must
    ''' hold numeric text, or the conversion fails.
    ''' </summary>
    Private Sub SumaImpactos()
        Dim total As Decimal
        For Each row As GridViewRow In gvMatriz.Rows
            Dim aux As Decimal = 0
            Dim i As Integer
            ' Example: cells 10, 5 and 0 in a factor row give 15 in that row's total cell.
            For i = 2 To row.Cells.Count - 3
                Dim txtImpacto As TextBox = CType(row.Cells(i).Controls(0), System.Web.UI.WebControls.TextBox)
                If CDbl(txtImpacto.Text) <> 0 Then
                    aux = aux + CDec(txtImpacto.Text)
                End If
            Next
            Dim totalimpacto As TextBox = CType(row.Cells(row.Cells.Count - 3).Controls(0), System.Web.UI.WebControls.TextBox)
            totalimpacto.Text = CDec(aux)
            total = total + aux
        Next
    End Sub

    ''' <summary>
    ''' Ranks the category columns by their vertical totals, 1 being the largest, and writes the
    ''' rank into the last row.
    ''' </summary>
    Private Sub Rankingporcolumna()

        'Se crea un nuevo arrglo para agregarle la suma acumulada por columnas
        Dim impactoPorcolumna As Decimal = 0
        Dim casillaUltimaColumna As Integer
        casillaUltimaColumna = gvMatriz.Rows(0).Cells.Count - 4
        ' One slot per category column from 2 to Cells.Count-4, so the array holds Cells.Count-5
        ' values.
        Dim resultadosPorColumnas(casillaUltimaColumna - 2) As Decimal
        Dim contadorFila As Integer
        Dim contadorColumnas As Integer
        For contadorFila = 2 To casillaUltimaColumna
            Dim impactoPorcPoColumna As Decimal = 0

            ' Sums only the factor rows, which are rows 0 to Rows.Count-4; when the loop ends, the
            ' counter is left at Rows.Count-3, the totals row used next.
            For contadorColumnas = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then 'Validar el que el dataRow tenga datos.
                    Dim txtCasilla As TextBox = CType(gvMatriz.Rows(contadorColumnas).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
                    impactoPorcPoColumna = CDec(impactoPorcPoColumna) + CDec(txtCasilla.Text)
                End If
            Next
            Dim totalVerticalcasilla As TextBox = CType(gvMatriz.Rows(contadorColumnas).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
            totalVerticalcasilla.Text = CDec(impactoPorcPoColumna)
            resultadosPorColumnas(contadorFila - 2) = impactoPorcPoColumna
        Next
        ' Sort then reverse gives descending order, so index 0 is the largest total and gets rank
        ' 1.
        Array.Sort(resultadosPorColumnas)
        Array.Reverse(resultadosPorColumnas)
        Dim puntajePorcolumnatotal As Integer = 0
        Dim filaClasesRiesgo As GridViewRow = gvMatriz.Rows(gvMatriz.Rows.Count - 3)
        Dim filaRanking As GridViewRow = gvMatriz.Rows(gvMatriz.Rows.Count - 1)

        Dim contadorArreglo As Integer
        ''Se valida el puntaje por columna para dar el ranking,
        For contadorArreglo = 0 To resultadosPorColumnas.Length - 1

            For cContadorRanking = 2 To filaClasesRiesgo.Cells.Count - 4

                ' Each sorted value goes to the first column, from the left, whose total matches
                ' it and whose rank cell is still 0; ties therefore get consecutive ranks. Totals
                ' 30, 50, 30 sort to 50, 30, 30, giving ranks 2, 1, 3.
                If CDec(CType(filaClasesRiesgo.Cells(cContadorRanking).Controls(0), System.Web.UI.WebControls.TextBox).Text) = resultadosPorColumnas(contadorArreglo) Then
                    ' A rank already above 0 means the column was matched by an earlier equal
                    ' value, so the search moves on to the next column.
                    If CDec(CType(filaRanking.Cells(cContadorRanking).Controls(0), System.Web.UI.WebControls.TextBox).Text) > 0 Then
                        Continue For
                    End If
                    CType(filaRanking.Cells(cContadorRanking).Controls(0), System.Web.UI.WebControls.TextBox).Text = contadorArreglo + 1
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' For each category column, writes the vertical total into the totals row and, in the row
    ''' below it, that total as a percentage of the grand total.
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()

        'Se crea un nuevo arrglo para agregarle la suma acumulada por columnas
        Dim impactoPorcolumna As Decimal = 0
        Dim casillaUltimaColumna As Integer
        casillaUltimaColumna = gvMatriz.Rows(0).Cells.Count - 4
        Dim resultadosPorColumnas(casillaUltimaColumna) As Decimal
        Dim contadorFila As Integer
        Dim contadorColumnas As Integer
        For contadorFila = 2 To casillaUltimaColumna
            Dim impactoPorcPoColumna As Decimal = 0

            For contadorColumnas = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then 'Validar el que el dataRow tenga datos.
                    Dim txtCasilla As TextBox = CType(gvMatriz.Rows(contadorColumnas).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
                    impactoPorcPoColumna = CDec(impactoPorcPoColumna) + CDec(txtCasilla.Text)
                End If
            Next
            ' The counter now equals Rows.Count-3 after the loop, so this is the totals row and
            ' contadorColumnas + 1 is the weighting row.
            Dim totalVerticalcasilla As TextBox = CType(gvMatriz.Rows(contadorColumnas).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
            totalVerticalcasilla.Text = CDec(impactoPorcPoColumna)
            Dim PonderacionTotal As TextBox = CType(gvMatriz.Rows(contadorColumnas + 1).Cells(contadorFila).Controls(0), System.Web.UI.WebControls.TextBox)
            ' Example: a column total of 20 against a grand total of 80 gives 25.00.
            PonderacionTotal.Text = Math.Round(((impactoPorcPoColumna * 100) / CDbl(CType(gvMatriz.Rows(contadorColumnas).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), System.Web.UI.WebControls.TextBox).Text)), 2)
        Next

    End Sub

    ''' <summary>
    ''' Writes each factor row's share of the grand total, as a percentage, into the column at
    ''' Cells.Count-2; the grand total is read from the totals row's total cell, filled earlier by
    ''' TotalesPoFila.
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim acumuladorDeTotalCategorias As Decimal
        For filas = 0 To gvMatriz.Rows.Count - 4
            Dim impactoPorcporFila As Decimal = 0
            ' Only category columns are summed here, leaving out the total, weighting and rank
            ' columns.
            For i = 2 To gvMatriz.Rows(0).Cells.Count - 4
                Dim txtCasilla As TextBox = CType(gvMatriz.Rows(filas).Cells(i).Controls(0), System.Web.UI.WebControls.TextBox)
                If CDbl(txtCasilla.Text) <> 0 Then
                    impactoPorcporFila = CDec(impactoPorcporFila) + CDec(txtCasilla.Text)
                End If
            Next
            Dim totalPorFactorRiesgo As TextBox = CType(gvMatriz.Rows(filas).Cells(gvMatriz.Rows(filas).Cells.Count - 2).Controls(0), System.Web.UI.WebControls.TextBox)
            Dim totalGeneral As Decimal = CDec(CType(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), System.Web.UI.WebControls.TextBox).Text)
            ' A zero grand total writes 0 rather than dividing; for example, a row sum of 15
            ' against 60 gives 25.00.
            If totalGeneral <> 0 Then
                totalPorFactorRiesgo.Text = Math.Round(CDec((CDec(impactoPorcporFila * 100) / totalGeneral)), 2)
            Else
                totalPorFactorRiesgo.Text = 0
            End If
            acumuladorDeTotalCategorias = CDec(acumuladorDeTotalCategorias) + CDec(impactoPorcporFila)
        Next
    End Sub

    ''' <summary>
    ''' Ranks factor rows by their weighting percentage and writes the rank into the last column,
    ''' using the same first-unranked-match rule as Rankingporcolumna.
    ''' </summary>
    Private Sub RankingPorFila()
        ' Holds one value per factor row, rows 0 to Rows.Count-4.
        Dim resultadosPorFilas(gvMatriz.Rows.Count - 4) As Decimal
        For contadorFilas = 0 To gvMatriz.Rows.Count - 4
            resultadosPorFilas(contadorFilas) = Math.Round(CDec(CType(gvMatriz.Rows(contadorFilas).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), System.Web.UI.WebControls.TextBox).Text), 2)
        Next

        Array.Sort(resultadosPorFilas)
        Array.Reverse(resultadosPorFilas)
        Dim puntajePorFilaRanking As Integer = 0
        For contRnaking = 0 To resultadosPorFilas.Length - 1
            For contadorFilas = 0 To gvMatriz.Rows.Count - 4
                ' Both sides are rounded to two decimals so the cell text and the sorted value
                ' compare equal; rows with equal percentages get consecutive ranks, from top to
                ' bottom.
                If Math.Round(CDec(CType(gvMatriz.Rows(contadorFilas).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), System.Web.UI.WebControls.TextBox).Text), 2) = Math.Round(resultadosPorFilas(contRnaking), 2) Then
                    ' A rank cell already above 0 means this row was placed by an earlier equal
                    ' value.
                    If CDbl(CType(gvMatriz.Rows(contadorFilas).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), System.Web.UI.WebControls.TextBox).Text) > 0 Then
                        Continue For
                    End If
                    CType(gvMatriz.Rows(contadorFilas).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), System.Web.UI.WebControls.TextBox).Text = contRnaking + 1
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Goes back to the work list, carrying the company, period and user only when a company id was
    ''' loaded.
    ''' </summary>
    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVolver.Click
        If lblIdEmpresa.Text <> "" Then

            Response.Redirect("ListaTrabajosAuditoriaResultadosEstimaExpoRiesgos.aspx?IdEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("ListaTrabajosAuditoriaResultadosEstimaExpoRiesgos.aspx")
        End If

    End Sub

    ''' <summary>
    ''' Option "2" opens the factor report and option "3" the category report; any other selection
    ''' does nothing.
    ''' </summary>
    Protected Sub btnReporte_Click(sender As Object, e As System.EventArgs) Handles btnReporte.Click
        Dim idOpcion As String = drpReportes.SelectedValue
        If idOpcion = "2" Then
            ' idEmpresa here is the id resolved in Page_Load on this postback, which may be the
            ' auditing company's id rather than the IdEmpresa in the query string.
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosFactor.aspx?IdEmpresa=" & idEmpresa & "&IdTrabajoAuditoria=" & Request("IdTrabajoAuditoria") & "&IdTipoAuditoria=" & Request("idTipoAuditoria") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        ElseIf idOpcion = "3" Then
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoria.aspx?IdEmpresa=" & idEmpresa & "&IdTrabajoAuditoria=" & Request("IdTrabajoAuditoria") & "&IdTipoAuditoria=" & Request("idTipoAuditoria") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

End Class
