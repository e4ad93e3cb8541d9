Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Controles
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.Reportes
Imports System.Drawing


''' <summary>
''' Shows an external audit prioritisation: a grid of questionnaire results per security level, and
''' a matrix of risk factors against risk exposure categories with impact totals, percentage weights
''' and rankings, plus two report viewers and redirects to report pages. On the first request
''' Page_Load sets up the menu and master page, fills the company labels and binds the questionnaire
''' grid. On every request CrearMatriz rebuilds the matrix from the services, and six calculation
''' passes then run in a fixed order. Each pass reads cell text written by the ones before it, with
''' "&amp;nbsp;" marking an empty cell. The matrix has factor rows followed by sum, weight and
''' ranking rows. Its columns are id, description, one per category, then sum, weight and ranking.
''' </summary>
Public Class PriorizacionExterna
    Inherits BasePage
    ''' <summary>
    ''' Set from the IdEmpresa query value; a new page instance starts it at zero, so Page_Load
    ''' refills it from lblIdEmpresa on each postback before any click handler reads it.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Holds the company id that CargarNombreEmpresa leaves in lblIdEmpresaAuditora; restored from
    ''' that label on each request like idEmpresa.
    ''' </summary>
    Dim idEmpresaAuditora As Integer
    Dim numeroFilas As Integer
    Dim numeroColumnas As Integer
    ''' <summary>
    ''' Running totals for the gvFactores footer, summed in gvFactores_RowDataBound; they start at
    ''' zero with each page instance, so they only cover the rows of the current binding.
    ''' </summary>
    Dim totalponderacion As Decimal
    Dim totalpesoFactor As Decimal

#Region " Menu Pestañas "

    ''' <summary>
    ''' Evento que permite crear las pestañas 
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' Item values double as view indexes, so Int32.Parse throws if an item's value is not an
        ' integer.
        Me.MultiView1.ActiveViewIndex = Int32.Parse(e.Item.Value)

        ' The clicked item becomes non-selectable so it cannot be clicked again while its view
        ' shows, and every other item is re-enabled; a clicked item whose value is neither 0 nor 1
        ' keeps its previous Selectable setting.
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If (i = CDbl(e.Item.Value)) Then
                If CDbl(e.Item.Value) = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If CDbl(e.Item.Value) = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Evento para cargar los elementos necesarios para la pagina
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        ' First request only: select the first tab and give selected items a solid black border.
        If Me.Page.IsPostBack = False Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If

        ucErroresLN.Visible = False
        Dim rptReportefacRiesgoNivSeg As ReporteGraficaResultadosCuestionarioNivSeg
        If Not IsPostBack Then
            ' The master menu and breadcrumb get the same query string, so their links carry the
            ' company, fiscal period and user on to the other planning pages.
            CType(Master, EncabezadoAudap).CargarMenuPlaneacionAnualExternas("040201", 8,
                                                                     "?idEmpresa=" & Request("IdEmpresa") &
                                                                     "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") &
                                                                     "&idUsuario=" & Request("idUsuario"),
                                                                     CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            CType(Master, EncabezadoAudap).RutaPagina("0402010202", "?idEmpresa=" & Request("IdEmpresa") &
                                                      "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") &
                                                      "&idUsuario=" & Request("idUsuario"))

            ' The company labels are only filled when IdEmpresa is present; on later postbacks
            ' Page_Load restores the id fields from them.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                ' The first lookup loads the audited company and returns its auditor id, or the
                ' audited id itself when no auditor is set.
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(CInt(Request("IdEmpresaAuditada")))
                ' The second lookup loads the company with the id just returned, so
                ' lblNombreEmpresa and lblIdEmpresaAuditora end up holding values from this second
                ' record.
                CargarNombreEmpresa(CInt(lblIdEmpresaAuditora.Text))
                ConsultarFactoresDeCuestionario(idEmpresa)
                lblIdEmpresa.Text = CStr(idEmpresa)
                ' Read from the label after the second lookup, not from the first call's return
                ' value.
                idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))

            End If

        End If

        ' On postbacks the fields are zero again, so they come back from the labels written on the
        ' first request; an empty label leaves the field at zero.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEmpresaAuditora.Text <> "" Then
            idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If

        ' The report viewer parameters are set on every request, not only the first, from the
        ' audited company and fiscal period in the query.
        rptReportefacRiesgoNivSeg = CType(rvFactoresNivSeg.Report, ReporteGraficaResultadosCuestionarioNivSeg)
        rptReportefacRiesgoNivSeg.IdEmpresa = CInt(Request("IdEmpresaAuditada"))
        rptReportefacRiesgoNivSeg.AnnoFiscal = CInt(Request("periodoFiscal"))

        rvFactoresNivSeg.Visible = True

        ' The matrix is rebound on every request, so the passes below always start from freshly
        ' bound cell text.
        CrearMatriz(CInt(Request("IdEmpresaAuditada")))
        ' Order matters: SumaImpactos writes each row total, and TotalesPoFila adds those into the
        ' grand total cell. Both weighting passes divide by that grand total. The ranking passes
        ' read the column totals and row weights written before them.
        SumaImpactos()
        TotalesPoFila()
        ' Example: for two factors with impacts (3, 5) and (2, 0), the row totals are 8 and 2 and
        ' the grand total is 10. The category weights are 50 and 50 and the factor weights are 80
        ' and 20.
        PonderacionClasesRiesgo()
        PonderacionFactorRiesgo()
        Rankingporcolumna()
        RankingPorFila()


    End Sub
    ''' <summary>
    ''' Carga los periodos a los que pertenece el plan
    ''' </summary>
    ''' <param name="annoFiscal"></param>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim servicios As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPerido As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim datos As DataSet
        ' The period is read through the DAO directly; the label joins the first row's FechaInicio
        ' and FechaFin with a hyphen, and an empty result table makes Rows(0) throw.
        datos = daoPerido.ConsultarAnnoFiscal(annoFiscal)


        lblPeriodoPlanAuditoria.Text = datos.Tables(0).Rows(0).Item("FechaInicio") & "-" & datos.Tables(0).Rows(0).Item("FechaFin")

    End Sub
    ''' <summary>
    ''' Obtiene el nombre de la empresa
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        ' Declared without a return type, so it returns Object. Callers use the returned label
        ' text: the auditor company id when the record has one, otherwise the id that was looked
        ' up.
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datos As DsEmpresa = configuracionEmpresa.CargarEmpresa(idEmpresa)
        ' Assumes CargarEmpresa returns at least one row; the first row's name goes to
        ' lblNombreEmpresa.
        lblNombreEmpresa.Text = datos.TblEmpresa(0).nombreEmpresa
        If datos.TblEmpresa(0).IsidEmpresaAuditoraNull Then
            lblIdEmpresaAuditora.Text = CStr(idEmpresa)
        Else
            lblIdEmpresaAuditora.Text = CStr(datos.TblEmpresa(0).idEmpresaAuditora)
            ' Only companies with an auditor set show the extra label naming them as the company
            ' to be audited.
            lblempresaporauditarse.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblEmpresaporAuditar")) & ": " & datos.TblEmpresa(0).nombreEmpresa
            lblempresaporauditarse.Visible = True
        End If


        Return lblIdEmpresaAuditora.Text

    End Function
    ''' <summary>
    ''' Consulta los Factores de riesgo asociados a la empresa
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    Private Sub ConsultarFactoresDeCuestionario(ByVal idEmpresa As Integer)
        Dim servicios As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' The audited company's record is loaded here only to pass its sector to the questionnaire
        ' query.
        Dim datosEmp As DsEmpresa = configuracionEmpresa.CargarEmpresa(CInt(Request("IdEmpresaAuditada")))

        Dim datos As DsFactorRiesgoEntidadAuditada

        datos = servicios.ConsultarResultadosCuestionarioFactoresPorNivSeg(CInt(Request("IdEmpresaAuditada")),
                                                                           datosEmp.TblEmpresa(0).idSector,
                                                                           CInt(Request("PeriodoFiscal")),
                                                                           CInt(Request("idEmpresa")))


        ' With no rows the grid is hidden. Otherwise binding fires gvFactores_RowDataBound, which
        ' fills the footer totals, and the report also gets the auditor company id.
        If datos.Tables(0).Rows.Count <= 0 Then
            gvFactores.Visible = False
        Else
            gvFactores.DataSource = datos
            gvFactores.DataBind()
            gvFactores.Visible = True


            Dim rptReportefacRiesgoNivSeg As ReporteGraficaResultadosCuestionarioNivSeg
            rptReportefacRiesgoNivSeg = CType(rvFactoresNivSeg.Report, ReporteGraficaResultadosCuestionarioNivSeg)
            rptReportefacRiesgoNivSeg.IdEmpresa = CInt(Request("IdEmpresaAuditada"))
            rptReportefacRiesgoNivSeg.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            rptReportefacRiesgoNivSeg.IdEmpresaAuditora = CInt(Request("idempresa"))

        End If
    End Sub

    ''' <summary>
    ''' Presenta el total de los puntajes por clase de riesgo
    ''' </summary>
    Private Sub TotalesPoFila()
        ' nColumnas is the row-total column (Cells.Count - 3) and nFilas the last factor row
        ' (Rows.Count - 4), in the layout CrearMatriz builds.
        Dim nColumnas As Integer = gvMatriz.Rows(0).Cells.Count - 3
        Dim nFilas As Integer = gvMatriz.Rows.Count - 4

        Dim sumaVertical As Decimal
        Dim sumalineas As Decimal
        Dim suma As Decimal
        Dim intIndexFilas As Integer

        sumaVertical = 0
        ' The loop covers every category column and also the row-total column. Each pass
        ' overwrites the same grand total cell, so only the last pass remains, the one that adds
        ' up the row totals from SumaImpactos.
        For intIndexColumnas As Integer = 2 To nColumnas

            sumalineas = 0
            For intIndexFilas = 0 To nFilas
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    ' Cells showing "&nbsp;" are empty and skipped; any other text must parse as a
                    ' decimal or CDec throws.
                    If gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text <> "&nbsp;" Then
                        suma = CDec(gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text)
                        sumalineas = sumalineas + suma
                    End If

                End If
            Next
            ' After the inner loop intIndexFilas is nFilas + 1, the sum row, so the value lands in
            ' the sum row's total column. Example: row totals 8 and 2 leave 10 here.
            gvMatriz.Rows(intIndexFilas).Cells(nColumnas).Text = CStr(sumalineas)
            gvMatriz.Rows(intIndexFilas).Cells(nColumnas).ForeColor = System.Drawing.Color.DarkRed
            sumaVertical = sumaVertical + sumalineas

        Next

        ' Weights are percentages of the grand total, so the sum row's weight cell and the weight
        ' row's total cell show 100. The unused corner cells of the three summary rows are
        ' blanked.
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkOrange
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = ""

        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).ForeColor = Drawing.Color.DarkViolet

        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Font.Bold = True

    End Sub

    ''' <summary>
    ''' Presenta el ranking por columna
    ''' </summary>
    Private Sub Rankingporcolumna()
        Dim nColumnas As Integer
        Dim orden As Decimal() 'arreglo para almacenar las sumas de las columnas 
        Dim sumaVertical As Decimal
        Dim sumalineas As Decimal
        Dim suma As Decimal

        Dim numeroFila As Integer
        Dim intIndexFilas As Integer

        Dim filaConPonderación As GridViewRow
        Dim filaEdicion As GridViewRow

        sumaVertical = 0



        ' nColumnas is the last category column, so orden gets one slot per category. Example: 3
        ' categories in columns 2 to 4 give slots 0 to 2.
        nColumnas = gvMatriz.Rows(0).Cells.Count - 4

        ReDim orden(nColumnas - 2)

        ' Column totals are summed again over the factor rows and written to the sum row, the same
        ' values PonderacionClasesRiesgo wrote, and also collected in orden.
        For intIndexColumnas As Integer = 2 To nColumnas

            sumalineas = 0
            For intIndexFilas = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text <> "&nbsp;" Then
                        suma = CDec(gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text)
                        sumalineas = sumalineas + suma
                    End If

                End If
            Next

            gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text = CStr(sumalineas)
            orden(intIndexColumnas - 2) = sumalineas

        Next

        ' Sorting and then reversing gives descending order, so orden(0) holds the largest column
        ' total and becomes rank 1.
        Array.Sort(orden) 'ordena el arreglo de menor a mayor
        Array.Reverse(orden) ' invierte el orden del arreglo para que quede de mayor a menor 
        numeroFila = 0
        ' filaConPonderación is the sum row holding the column totals, and filaEdicion is the
        ' ranking row that receives the ranks.
        filaConPonderación = gvMatriz.Rows(gvMatriz.Rows.Count - 3)
        filaEdicion = gvMatriz.Rows(gvMatriz.Rows.Count - 1)

        ' For each rank position, the first category column from the left whose total matches and
        ' has no positive rank yet gets the position plus one. Equal totals therefore get
        ' consecutive ranks in column order. Example: totals 4, 9, 6 give orden 9, 6, 4 and ranks
        ' 3, 1, 2.
        For intIndexFilas = 0 To orden.Length - 1
            For intIndexColumnas As Integer = 2 To filaConPonderación.Cells.Count - 4

                If CDec(filaConPonderación.Cells(intIndexColumnas).Text) = orden(intIndexFilas) Then
                    ' A cell that already holds a positive rank was claimed by an earlier equal
                    ' total, so the search moves on to the next column.
                    If filaEdicion.Cells(intIndexColumnas).Text <> "&nbsp;" AndAlso CDec(filaEdicion.Cells(intIndexColumnas).Text) > 0 Then
                        Continue For
                    End If

                    filaEdicion.Cells(intIndexColumnas).Text = CStr(intIndexFilas + 1)
                    filaEdicion.Cells(intIndexColumnas).ForeColor = Drawing.Color.DarkRed

                    Exit For

                End If
            Next


        Next


    End Sub

    ''' <summary>
    ''' presenta las ponderaciones para las clases de riesgo
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()
        Dim nColumnas As Integer
        Dim sumaHorizontal As Decimal()
        Dim sumaVertical As Decimal
        Dim sumalineas As Decimal
        Dim suma As Decimal
        Dim intIndexFilas As Integer

        sumaVertical = 0
        ' Covers category columns only, 2 to Cells.Count - 4.
        nColumnas = gvMatriz.Rows(0).Cells.Count - 4


        ReDim sumaHorizontal(nColumnas)

        For intIndexColumnas As Integer = 2 To nColumnas

            sumalineas = 0
            For intIndexFilas = 0 To gvMatriz.Rows.Count - 4
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text <> "&nbsp;" Then
                        suma = CDec(gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text)
                        sumalineas = sumalineas + suma
                    End If

                End If
            Next
            ' After the inner loop intIndexFilas is the sum row. The column total goes there, and
            ' its percentage of the grand total, rounded to 2 places, goes in the weight row just
            ' below. Example: a column total of 5 out of 10 gives 50.
            gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text = CStr(sumalineas)
            ' The grand total is read from the sum row's total column set by TotalesPoFila. The
            ' division is done in Double, so a zero grand total yields NaN or Infinity text rather
            ' than an exception.
            gvMatriz.Rows(intIndexFilas + 1).Cells(intIndexColumnas).Text =
            CStr(Math.Round(Convert.ToDouble(sumalineas * 100) / CDbl(gvMatriz.Rows(intIndexFilas).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text), 2))

            gvMatriz.Rows(intIndexFilas + 1).Cells(intIndexColumnas).ForeColor = System.Drawing.Color.Red

        Next
    End Sub

    ''' <summary>
    ''' Suma todos los impactos encontrados para cada factor por exposicion 
    ''' </summary>
    Private Sub SumaImpactos()
        Dim sumaVertical As Decimal
        Dim sumaalineas As Decimal
        Dim row As GridViewRow
        Dim indexC As Integer
        Dim faltante As Decimal
        Dim suma As Decimal

        sumaVertical = 0

        ' Runs over every row, summary rows included; their category cells are still empty at this
        ' point, so their totals come out 0.
        For Each row In gvMatriz.Rows

            sumaalineas = 0
            ' Zero and empty cells add nothing; each non-empty cell also turns the matching
            ' sum-row cell bold dark orange.
            For indexC = 2 To row.Cells.Count - 4
                If row.Cells(indexC).Text <> "&nbsp;" Then
                    faltante = CDec(row.Cells(indexC).Text)
                    If faltante <> 0 Then
                        suma = faltante
                        sumaalineas = sumaalineas + suma
                    End If

                    gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(indexC).ForeColor = System.Drawing.Color.DarkOrange
                    gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(indexC).Font.Bold = True

                End If
            Next
            ' When the For loop ends, indexC is one past its limit, Cells.Count - 3, which is the
            ' row-total column. Example: impacts 3 and 5 write 8.
            row.Cells(indexC).Text = CStr(sumaalineas)
            sumaVertical = sumaVertical + sumaalineas

        Next

    End Sub
    ''' <summary>
    ''' Presenta las ponderaciones para los factores de riesgo
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim totalFilas As Decimal
        Dim sumalineas As Decimal
        Dim suma As Decimal

        ' Factor rows only, 0 to Rows.Count - 4; each row's category impacts are summed again
        ' instead of being read from its total column.
        For intIndexFilas As Integer = 0 To gvMatriz.Rows.Count - 4
            sumalineas = 0
            For intIndexColumnas As Integer = 2 To gvMatriz.Rows(0).Cells.Count - 4
                If gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text <> "&nbsp;" Then
                    suma = CDec(gvMatriz.Rows(intIndexFilas).Cells(intIndexColumnas).Text)
                    If suma <> 0 Then
                        sumalineas = sumalineas + suma
                    End If
                End If
            Next
            ' The weight is the row sum as a percentage of the grand total from TotalesPoFila,
            ' rounded to 2 places, and 0 when that total is 0. Example: 8 out of 10 gives 80,
            ' replacing the weight CrearMatriz took from the service.
            Dim totalGeneral As Decimal = CDec(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Text)
            gvMatriz.Rows(intIndexFilas).Cells(gvMatriz.Rows(intIndexFilas).Cells.Count - 2).Text =
            CStr(If(totalGeneral = 0, 0D, Math.Round(((sumalineas * 100) / totalGeneral), 2)))

            gvMatriz.Rows(intIndexFilas).Cells(gvMatriz.Rows(intIndexFilas).Cells.Count - 2).ForeColor = Drawing.Color.Red

            totalFilas = totalFilas + sumalineas
        Next

    End Sub

    ''' <summary>
    ''' Presenta el ranking por fila
    ''' </summary>
    Private Sub RankingPorFila()

        Dim orden As Decimal() 'arreglo para almacenar las ponderaciones por fila
        Dim numeroFila As Integer
        ' orden gets one slot per factor row, filled with each row's weight rounded to 2 places.
        ReDim orden(gvMatriz.Rows.Count - 4)

        For numeroFila = 0 To gvMatriz.Rows.Count - 4
            orden(numeroFila) = Math.Round(CDec(gvMatriz.Rows(numeroFila).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2)

        Next

        ' Descending order, so the highest weight takes rank 1.
        Array.Sort(orden)
        Array.Reverse(orden)
        Dim Rank As Integer
        Rank = 0
        ' For each rank position, the first factor row from the top whose weight matches gets the
        ' position plus one, if its ranking cell holds a non-positive number. Positive rankings,
        ' including those from ObtenerRankingFactorPorExpoARiesgo, are kept. Rows whose ranking
        ' cell shows "&nbsp;" are never ranked. Example: weights 80 and 20 with preset rankings of
        ' 0 give ranks 1 and 2.
        For intIndexFilas As Integer = 0 To orden.Length - 1
            For intIndexColumnas As Integer = 0 To gvMatriz.Rows.Count - 4 'Recorrido por filas
                If Math.Round(CDec(gvMatriz.Rows(intIndexColumnas).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text), 2) = Math.Round(orden(intIndexFilas), 2) AndAlso gvMatriz.Rows(intIndexColumnas).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text <> "&nbsp;" Then
                    If CDbl(gvMatriz.Rows(intIndexColumnas).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text) > 0 Then
                        Continue For
                    End If
                    gvMatriz.Rows(intIndexColumnas).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = CStr(intIndexFilas + 1)
                    gvMatriz.Rows(intIndexColumnas).Cells(gvMatriz.Rows(0).Cells.Count - 1).ForeColor = Drawing.Color.DarkRed

                    Exit For
                End If

            Next
        Next


    End Sub

    ''' <summary>
    '''Crea la matriz, con los factores de riesgo y las categorias de exposición de riesgo 
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    Private Sub CrearMatriz(ByVal idEmpresa As Integer)
        ' Builds a DataTable of the audited company's risk factors plus three summary rows, binds
        ' it to gvMatriz, then fills each factor row's category cells with impacts and its summary
        ' cells with values from the service.
        Dim servicios As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim configuracionEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim daoModelo As New AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo
        Dim cabecerasCategorias As DsCategoriaRiesgo
        Dim factores As DsFactorRiesgoEntidadAuditada
        Dim factores2 As String
        Dim rowfactor As DataRow
        Dim rowfactor2 As DataRow
        Dim rowfactor3 As DataRow
        Dim datosEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(CInt(Request("idEmpresaAuditada")))
        factores = servicios.ConsultarFactoresRiesgoPorEntidadAuditada(CInt(Request("idEmpresaAuditada")),
                                                                       CInt(Request("idSector")),
                                                                       CInt(Request("periodoFiscal")),
                                                                       CInt(Request("idEmpresa")))

        ' Category order here fixes the column order; column i of the grid maps back to row i - 2
        ' of this table.
        cabecerasCategorias = daoModelo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(CInt(Request("idEmpresa")),
                                                                                              CInt(Request("periodoFiscal")),
                                                                                              CInt(Request("moduloplaneacion")), "")
        Dim idFactos As String
        Dim nombreFactor As String

        Dim dt As New DataTable
        Dim DcId As Type = System.Type.GetType("System.Int32")
        Dim DcDescripcion As Type = System.Type.GetType("System.String")
        ' The first two columns are named with one and two spaces so their names stay distinct;
        ' the summary columns added without a name get default names.
        idFactos = " "
        nombreFactor = "  "
        factores2 = "  "

        dt.Columns.Add(idFactos, DcId)
        dt.Columns.Add(nombreFactor, DcDescripcion)
        Dim i As Integer = 0
        Dim numeroColumna As Integer
        For Each row As DsCategoriaRiesgo.TblCategoriaRiesgoRow In cabecerasCategorias.TblCategoriaRiesgo

            dt.Columns.Add(CStr(row.idCategoriaRiesgo) & " " & row.descripcionCategoria, DcDescripcion)

        Next
        ' With C categories the total, weight and ranking columns are C + 2, C + 3 and C + 4, so a
        ' grid row has C + 5 cells. The other methods reach these columns as Cells.Count - 3, - 2
        ' and - 1. Example: 3 categories give columns 5, 6 and 7.
        numeroColumna = cabecerasCategorias.TblCategoriaRiesgo.Count + 2
        dt.Columns.Add() 'columna para suma de impacto
        Dim numeroColumnaPondera As Integer
        numeroColumnaPondera = cabecerasCategorias.TblCategoriaRiesgo.Count + 3
        dt.Columns.Add() 'columa para ponderación

        Dim numeroColumnaRanking As Integer
        numeroColumnaRanking = cabecerasCategorias.TblCategoriaRiesgo.Count + 4
        dt.Columns.Add() 'columna para ranking 


        ' One row per factor carrying its id and description; the category and summary cells stay
        ' null and render as "&nbsp;".
        For Each factor As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In factores.TblFactorRiesgoEntidadAuditada
            rowfactor = dt.NewRow
            rowfactor(idFactos) = factor.idFactorRiesgo
            rowfactor(nombreFactor) = factor.descripcionFactor
            dt.Rows.Add(rowfactor)
        Next


        Dim indexFila As Integer
        ' The three summary rows have a null id, which is how the fill loop below tells them apart
        ' from factor rows; they end up at Rows.Count - 3, - 2 and - 1.
        indexFila = factores.TblFactorRiesgoEntidadAuditada.Count + 2 'fila para sumas de los puntajes

        rowfactor2 = dt.NewRow
        rowfactor2(nombreFactor) = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo"))
        dt.Rows.Add(rowfactor2)

        indexFila = factores.TblFactorRiesgoEntidadAuditada.Count + 3 ' fila para ponderaciones
        rowfactor3 = dt.NewRow
        rowfactor3(nombreFactor) = String.Format(Me.GetGlobalResourceObject("Idioma", "lblPonderacion"))
        dt.Rows.Add(rowfactor3)


        Dim indexFila2 As Integer 'fila para los rankings 
        Dim rowfactor4 As DataRow
        indexFila2 = factores.TblFactorRiesgoEntidadAuditada.Count + 4
        rowfactor4 = dt.NewRow
        rowfactor4(nombreFactor) = String.Format(Me.GetGlobalResourceObject("Idioma", "lblRanking"))
        dt.Rows.Add(rowfactor4)


        gvMatriz.DataSource = dt
        gvMatriz.DataBind()

        gvMatriz.HeaderRow.Cells(0).Visible = True
        gvMatriz.HeaderRow.Cells(1).Visible = True

        ' Header text for the summary columns is set after binding because those columns were
        ' added without names.
        gvMatriz.HeaderRow.Cells(numeroColumna).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSumaImpactoExpoRiesgo"))
        gvMatriz.HeaderRow.Cells(numeroColumna).Visible = True
        gvMatriz.HeaderRow.Cells(numeroColumnaPondera).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblPonderacion"))
        gvMatriz.HeaderRow.Cells(numeroColumnaPondera).Visible = True
        gvMatriz.HeaderRow.Cells(numeroColumnaRanking).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblRanking"))
        gvMatriz.HeaderRow.Cells(numeroColumnaRanking).Visible = True
        gvMatriz.Width = "650"

        For Each row As GridViewRow In gvMatriz.Rows

            If row.RowType = DataControlRowType.DataRow Then
                Dim ddlCatRiesgo As New LinkButton

                row.Cells(0).Visible = True
                row.Cells(0).Font.Bold = True
                row.Cells(1).Font.Bold = True
                Dim sumaHorizontalImpactosEXpoporFila As Decimal

                sumaHorizontalImpactosEXpoporFila = 0
                For i = 2 To row.Cells.Count - 4
                    ' Only factor rows, whose id cell is not "&nbsp;", are filled; the summary
                    ' rows are left to the calculation passes.
                    If row.Cells(0).Text <> "&nbsp;" Then
                        Dim cell As TableCell = row.Cells(i)
                        Dim txtImpacto As New TextBox
                        txtImpacto.Width = 45
                        txtImpacto.Height = 17
                        txtImpacto.TextMode = TextBoxMode.SingleLine
                        cell.Controls.Add(txtImpacto)

                        Dim lblidCreacionCategoriaasociada As New Label
                        lblidCreacionCategoriaasociada.Text = CStr(cabecerasCategorias.TblCategoriaRiesgo(i - 2).idCategoriaRiesgo)
                        lblidCreacionCategoriaasociada.Visible = False

                        cell.Controls.Add(lblidCreacionCategoriaasociada)

                        Dim datosHistoricoExpoRiesgos As DsHistoricoExpoARiesgosFactor

                        ' Looks up the impact for this factor and category; the sector here comes
                        ' from the idSector query value.
                        datosHistoricoExpoRiesgos = servicios.ConsultarEstimacionImpactoFactorEnCategoria(CInt(row.Cells(0).Text),
                                                                                                          CInt(lblidCreacionCategoriaasociada.Text),
                                                                                                          CInt(Request("idEmpresaAuditada")),
                                                                                                          CInt(Request("periodoFiscal")),
                                                                                                          CInt(Request("idSector")),
                                                                                                          CInt(Request("moduloPlaneacion")),
                                                                                                          CInt(Request("idEmpresa")))

                        Dim ImpactoFactor As String
                        ImpactoFactor = ""

                        ' When several history rows come back, the cell shows the last one while
                        ' the row's running total adds them all; with none the cell text stays
                        ' empty.
                        For Each dato As DsHistoricoExpoARiesgosFactor.TblHistoricoExpoARiesgosFactorRow In datosHistoricoExpoRiesgos.TblHistoricoExpoARiesgosFactor
                            ImpactoFactor = CStr(Math.Round(dato.impactoExpoRiesgo, 2))
                            sumaHorizontalImpactosEXpoporFila = sumaHorizontalImpactosEXpoporFila + Convert.ToDecimal(ImpactoFactor)

                        Next
                        txtImpacto.Text = ImpactoFactor
                        txtImpacto.ReadOnly = True
                        txtImpacto.Font.Size = 10

                        Dim txtSumaImpactos As New TextBox
                        txtSumaImpactos.Text = CStr(Math.Round(sumaHorizontalImpactosEXpoporFila, 2))

                        ' This cell text is what the later calculation passes parse as the impact.
                        cell.Text = ImpactoFactor
                        ' On the last category the running total is complete, so the row's total,
                        ' weight and ranking cells are filled here. The weight and ranking come
                        ' from the service.
                        If i = row.Cells.Count - 4 Then
                            Dim rowSuma As DataRow
                            rowSuma = dt.NewRow
                            txtSumaImpactos.Width = 45
                            txtSumaImpactos.Height = 20
                            txtSumaImpactos.TextMode = TextBoxMode.SingleLine
                            txtSumaImpactos.ReadOnly = True
                            txtSumaImpactos.Font.Size = 10

                            Dim numeroColumnaTotales As Integer
                            numeroColumnaTotales = row.Cells.Count - 3

                            rowSuma(numeroColumnaTotales) = txtSumaImpactos.Text
                            dt.Rows.Add(rowSuma)

                            cell = row.Cells(numeroColumnaTotales)
                            cell.Controls.Add(txtSumaImpactos)

                            factores2 = txtSumaImpactos.Text
                            ' SumaImpactos later rewrites this total from the displayed impacts.
                            cell.Text = Convert.ToString(sumaHorizontalImpactosEXpoporFila)
                            cell.ForeColor = Drawing.Color.DarkBlue

                            If i = row.Cells.Count - 4 Then
                                Dim ponderacion As Decimal
                                ponderacion = servicios.ObtenerPonderacionFactorPorExpoARiesgo(CInt(row.Cells(0).Text),
                                                                                               CInt(Request("idEmpresaAuditada")),
                                                                                               CInt(Request("PeriodoFiscal")),
                                                                                               CInt(Request("idEmpresa")))

                                Dim rowPonderaciones As DataRow
                                rowPonderaciones = dt.NewRow
                                txtSumaImpactos.Width = 45
                                txtSumaImpactos.Height = 20
                                txtSumaImpactos.TextMode = TextBoxMode.SingleLine
                                txtSumaImpactos.ReadOnly = True
                                txtSumaImpactos.Font.Size = 9


                                Dim numeroColumnaPonderacion As Integer
                                numeroColumnaPonderacion = row.Cells.Count - 2
                                rowPonderaciones(numeroColumnaPonderacion) = txtSumaImpactos.Text
                                dt.Rows.Add(rowPonderaciones)
                                cell = row.Cells(numeroColumnaPonderacion)
                                cell.Controls.Add(txtSumaImpactos)

                                factores2 = txtSumaImpactos.Text
                                ' This service weight is later replaced by
                                ' PonderacionFactorRiesgo.
                                cell.Text = Convert.ToString(ponderacion)
                                cell.ForeColor = Drawing.Color.DarkGreen

                            End If

                            If i = row.Cells.Count - 4 Then

                                Dim Ranking As Integer
                                Ranking = servicios.ObtenerRankingFactorPorExpoARiesgo(CInt(row.Cells(0).Text),
                                                                                       CInt(Request("idEmpresaAuditada")),
                                                                                       CInt(Request("periodoFiscal")),
                                                                                       CInt(Request("idEmpresa")))

                                Dim rowRanking As DataRow
                                rowRanking = dt.NewRow
                                txtSumaImpactos.Width = 45
                                txtSumaImpactos.Height = 20
                                txtSumaImpactos.TextMode = TextBoxMode.SingleLine
                                txtSumaImpactos.ReadOnly = True
                                txtSumaImpactos.Font.Size = 10

                                Dim numeroColumnaRankingFila As Integer
                                numeroColumnaRankingFila = row.Cells.Count - 1
                                rowRanking(numeroColumnaRankingFila) = txtSumaImpactos.Text
                                dt.Rows.Add(rowRanking)
                                cell = row.Cells(numeroColumnaRankingFila)
                                cell.Controls.Add(txtSumaImpactos)

                                factores2 = txtSumaImpactos.Text
                                ' RankingPorFila keeps this value when it is positive and assigns
                                ' a computed rank when it is zero or negative.
                                cell.Text = Convert.ToString(Ranking)
                                cell.ForeColor = Drawing.Color.DarkViolet

                            End If

                        End If

                    End If

                Next
                i = 2

            End If

        Next


        Dim ReporteResultadosRiesgosPorExpos As ReporteGraficaFactoresSegunExpoRiesgo

        ' The second report viewer gets the audited company, the auditor id from the request and
        ' the fiscal period each time the matrix is rebuilt.
        ReporteResultadosRiesgosPorExpos = CType(rvResultadosFactoresPorExpoRiesgo.Report, ReporteGraficaFactoresSegunExpoRiesgo)
        ReporteResultadosRiesgosPorExpos.IdEmpresa = CInt(Request("IdEmpresaAuditada"))
        ReporteResultadosRiesgosPorExpos.IdEmpresaAuditora = CInt(Request("idEmpresa"))
        ReporteResultadosRiesgosPorExpos.AnnoFiscal = CInt(Request("periodoFiscal"))

    End Sub


    Protected Sub btnreporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnreporte.Click
        ' Opens the prioritisation report page, passing on this page's company, sector, planning
        ' module, fiscal period and user query values.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/ReportePriorizacionEntidadesPorNivelSeg.aspx?IdEmpresa=" & Request("IdEmpresa") &
                          "&IdSector=" & Request("idSector") &
                          "&moduloplaneacion=" & Request("moduloplaneacion") &
                          "&PeriodoFiscal=" & Request("PeriodoFiscal") &
                          "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub gvFactores_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvFactores.RowDataBound
        ' Data rows add their ponderacion and pesoObtenidoFactor to the page fields. The footer
        ' row is bound after all data rows, so it shows the finished sums in cells 2 and 5 with a
        ' label in cell 1.
        If e.Row.RowType = DataControlRowType.DataRow Then
            totalponderacion = totalponderacion + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "ponderacion"))
            totalpesoFactor = totalpesoFactor + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "pesoObtenidoFactor"))
        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            e.Row.Cells(1).Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblpuntajeSeguridad"))
            e.Row.Cells(2).Text = CStr(totalponderacion)
            e.Row.Cells(5).Text = CStr(totalpesoFactor)
            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange

        End If
    End Sub

    Protected Sub btnReporteExpoRiesgo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporteExpoRiesgo.Click

        ' Dropdown value 2 or 3 picks the report page; any other value leaves the user here.
        ' idEmpresa was restored from lblIdEmpresa in Page_Load, which runs before this click
        ' handler.
        Select Case drpReportes.SelectedValue
            Case CStr(2)
                Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosFactoresSegunExpoRiesgo.aspx?IdEmpresa=" & idEmpresa & "&IdEmpresaAuditada=" & Request("idEmpresaAuditada") &
                                  "&moduloplaneacion=" & Request("moduloplaneacion") &
                                  "&periodoFiscal=" & Request("PeriodoFiscal") &
                                  "&idSector=" & Request("idSector") &
                                  "&idUsuario=" & Request("idUsuario"))
            Case CStr(3)

                Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoriaExternas.aspx?IdEmpresa=" & idEmpresa & "&IdEmpresaAuditada=" & Request("idEmpresaAuditada") &
                                  "&moduloplaneacion=" & Request("moduloplaneacion") &
                                  "&periodoFiscal=" & Request("PeriodoFiscal") &
                                  "&idSector=" & Request("idSector") &
                                  "&idUsuario=" & Request("idUsuario"))
        End Select

    End Sub
End Class
