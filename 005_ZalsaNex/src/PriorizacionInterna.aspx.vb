Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing

Imports Telerik.ReportViewer
Imports TR = Telerik.Reporting
Imports Com.Alvozo.Reportes

''' <summary>
''' Code-behind for a page that builds a weighted matrix of risk factors (rows) by risk categories
''' (columns) for one company, audit type, audit job and fiscal period, then fills in totals,
''' percentages and ranks. In the grid, the last three columns and the last three rows hold those
''' computed values rather than plain impacts.
''' </summary>
Public Class PriorizacionInterna
    Inherits BasePage

    ''' <summary>
    ''' These ID fields are assigned only on the first, non-postback request. A new page instance is
    ''' created for each request, so on a postback they keep their default of zero.
    ''' </summary>
    Private idEmpresaAuditada As Integer

    Private idEmpresaAuditora As Integer
    Private idTrabajoAudCandidato As Integer
    Private idTipoAuditoriaActual As Integer
    Private idTrabajoAuditoria As Integer
    Private numeroFilas As Integer
    Private numeroColumnas As Integer
    Private IdTrabajoAuditoriaimpacto As Integer
    ''' <summary>
    ''' Running sums that gvListaFactoresProceso_RowDataBound adds to while the factor list binds,
    ''' and then writes into the footer. They start at zero because each request gets a fresh page
    ''' instance.
    ''' </summary>
    Private totalponderacion As Decimal
    Private totalpesoFactor As Decimal

    ''' <summary>
    ''' Shows the view whose index equals the clicked item's Value. The clicked tab is made
    ''' non-selectable and every other tab selectable, so the tab that is already open cannot be
    ''' clicked again.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As System.Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        MultiView1.ActiveViewIndex = Int32.Parse(e.Item.Value)

        Dim indice As Integer
        For indice = 0 To MenuPestanas.Items.Count - 1 Step +1
            ' Value is a string compared with an integer, which relies on implicit conversion.
            ' Only the values 0 through 3 change the clicked item; any other value leaves its
            ' Selectable flag as it was.
            If indice = e.Item.Value Then
                If (e.Item.Value = 0) Then
                    MenuPestanas.Items(indice).Selectable = False
                End If

                If (e.Item.Value = 1) Then
                    MenuPestanas.Items(indice).Selectable = False
                End If

                If (e.Item.Value = 2) Then
                    MenuPestanas.Items(indice).Selectable = False
                End If

                If (e.Item.Value = 3) Then
                    MenuPestanas.Items(indice).Selectable = False
                End If
            Else
                MenuPestanas.Items(indice).Selectable = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each request rebuilds the matrix and reruns the calculation chain. The header, labels and
    ''' factor list are loaded only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not (Page.IsPostBack) Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If
        Dim instanciaPropRepGraf As ReporteGraficaResultadosCuestionarioNivSegProceso


        ' The header link carries IdEmpresa, PeriodoFiscal and idUsuario forward, with
        ' moduloplaneacion fixed to 1.
        If Not IsPostBack Then

            'Encabezado
            Dim encabezado As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            Dim liga As String
            liga = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=" + "1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")

            encabezado.CargarMenuPlaneacionAnualInternas("040202", 8, liga, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina("0402020202", liga)

            If Not (IsNothing(Request("IdEmpresa"))) Then
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
                idEmpresaAuditada = CInt(Request("IdEmpresa"))
                lblIdEmpresaAuditada.Text = idEmpresaAuditada
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                idTipoAuditoriaActual = CInt(Request("IdTipoAuditoria"))
                idTrabajoAuditoria = CInt(Request("idTrabajoAuditoria"))
                CargarNombreTrabajoAuditoria(idTrabajoAuditoria)
                LlenarFactoresEstimaSeguridad(CInt(Request("IdTipoAuditoria")), CInt(Request("idTrabajoAuditoria")))
            End If

            If Not (IsNothing(Request("IdTrabajoAudCandidato"))) Then
                idTrabajoAudCandidato = CInt(Request("IdTrabajoAudCandidato"))
                lblIdTrabajoAudCandidato.Text = idTrabajoAudCandidato
            End If
        End If
        ' The report parameters are set on every request, postbacks included, from the query
        ' string rather than from the fields. The fields are zero on postback.
        instanciaPropRepGraf = CType(rvFactoresNivSegsi.Report, ReporteGraficaResultadosCuestionarioNivSegProceso)
        With instanciaPropRepGraf
            .IdEmpresa = CInt(Request("IdEmpresa"))
            .IdProceso = CInt(Request("idTrabajoAuditoria"))
            .IdTipoAuditoria = CInt(Request("IdTipoAuditoria"))
            .Annofiscal = CInt(Request("periodoFiscal"))
        End With
        rvFactoresNivSegsi.Visible = True

        ' The matrix TextBoxes are created in code, so they must be recreated on every request.
        ' The order of the calls matters. SumaImpactos fills the row-total column. TotalesPoFila
        ' sums that column into the grand-total corner cell. The two Ponderacion methods divide by
        ' that corner. The two ranking methods read the totals and percentages that the earlier
        ' calls wrote.
        CrearMatriz(Request("IdEmpresa"))
        SumaImpactos()
        TotalesPoFila()
        PonderacionClasesRiesgo()
        PonderacionFactorRiesgo()
        Rankingporcolumna()
        RankingPorFila()
    End Sub

#Region "llenar datos"
    ''' <summary>
    ''' Returns the audit type name from the first row only, so the service must return at least one
    ''' row for the given ID.
    ''' </summary>
    Protected Function CargarTipoAuditorias(IdTipoauditoria As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim dsTiposAudit As DsTiposAuditoria
        dsTiposAudit = servicio.ConsultarTiposAuditoria(IdTipoauditoria)


        Return dsTiposAudit.TipoAuditoria(0).NombreAuditoria
    End Function

    ''' <summary>
    ''' Sets the process label and also returns its text. The result reads "audit type name: job
    ''' name", or just the HTML-encoded raw idTrabajoAuditoria from the query string when the job
    ''' row has a null ID.
    ''' </summary>
    Private Function CargarNombreTrabajoAuditoria(idTrabajoAuditoria As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim servicioconfiguracion As Configuracion.IConfiguracionEmpresa
        servicioconfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsProcesoAuditoria As DsTrabajosAuditoria
        dsProcesoAuditoria = servicio.CargarProceso(idTrabajoAuditoria)
        ' Only the first returned row is inspected.
        If dsProcesoAuditoria.TblTrabajosAuditoria(0).IsidTrabajoAuditoriaNull Then

            lblProcesoAuditado.Text = HttpUtility.HtmlEncode(Request("idTrabajoAuditoria"))
        Else

            lblProcesoAuditado.Text = HttpUtility.HtmlEncode(CargarTipoAuditorias(CInt(Request("IdTipoAuditoria"))) & ": " & dsProcesoAuditoria.TblTrabajosAuditoria(0).NombreTrabajoAuditoria)
            lblProcesoAuditado.Visible = True
        End If

        Return lblProcesoAuditado.Text
    End Function

    ''' <summary>
    ''' Binding this grid raises gvListaFactoresProceso_RowDataBound once per row. That handler
    ''' builds the footer totals from the ponderacionFactor and pesoFactor columns.
    ''' </summary>
    Private Sub LlenarFactoresEstimaSeguridad(ByVal idTipoAuditoria As Integer, ByVal idProceso As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsFactoresProceso As DsFactorRiesgoProcesoAuditado
        dsFactoresProceso = servicio.ConsultarFactoresRiesgoPorProcesoPeso(idTipoAuditoria, idProceso, CInt(Request("periodoFiscal")), CInt(Request("idempresa")))
        gvListaFactoresProceso.DataSource = dsFactoresProceso
        gvListaFactoresProceso.DataBind()
        gvListaFactoresProceso.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the fiscal year through the data-access object directly and shows the first row as
    ''' FechaInicio-FechaFin. At least one row must come back.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dsPlanAudit As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = (dsPlanAudit.Tables(0).Rows(0)("FechaInicio") & "-" & dsPlanAudit.Tables(0).Rows(0)("FechaFin"))
    End Sub

    ''' <summary>
    ''' When the company lookup returns no rows, the name label is hidden instead of being left
    ''' blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As Configuracion.IConfiguracionEmpresa
        Dim dsDatosEmpresa As DsEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        dsDatosEmpresa = servicio.CargarEmpresa(idEmpresa)

        If (dsDatosEmpresa.TblEmpresa.Count > 0) Then
            lblNombreEmpresa.Text = HttpUtility.HtmlEncode(dsDatosEmpresa.TblEmpresa(0).nombreEmpresa)
        Else
            lblNombreEmpresa.Visible = False
        End If
    End Sub
#End Region

#Region "Matriz"
    ''' <summary>
    ''' Builds the matrix table and binds it to gvMatriz. It then puts one TextBox in every category
    ''' cell as Controls(0), and every later method casts Controls(0) to TextBox. Each category cell
    ''' also gets a hidden Label holding that category's idModeloCategoria. The table is returned to
    ''' the caller, but Page_Load does not use the returned value.
    ''' </summary>
    Private Function CrearMatriz(ByVal idEmpresa As Integer)

        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim planeacionAuditoria As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        planeacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim dao As New AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo
        Dim dsCategorias As DsCategoriaRiesgo
        ''siempre empresa auditada
        dsCategorias = dao.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacionInterna(Request("idEmpresa"), CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")))

        Dim dsFactores As DsFactorRiesgoProcesoAuditado
        ' The factors, one per grid row, are queried by audit type. The categories are queried
        ' from the audited company's risk model, so the row and column sets come from two
        ' different queries.
        dsFactores = planeacionAuditoria.ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(idEmpresa, CInt(Request("idTipoAuditoria")), Request("idEmpresa"), Request("periodoFiscal"))

        numeroFilas = dsFactores.TblFactorRiesgoProceso.Count + 1

        Dim dt As New DataTable
        Dim typeInt32 As Type = Type.GetType("System.Int32")
        Dim typeString As Type = Type.GetType("System.String")

        ' Columns 0 and 1 are named with one and two spaces so their headers show blank. Every
        ' category column is added from index 2 onward.
        Dim columnaI As String = " "
        Dim columnaN As String = "  "
        dt.Columns.Add(columnaI, typeInt32)
        dt.Columns.Add(columnaN, typeString)

        Dim columna As Integer = 0
        Dim dr As DataRow

        ' Column order follows the category rows, and later the label at column c takes category c
        ' - 2. Two categories with the same descripcionCategoria would make DataTable.Columns.Add
        ' throw, because column names must be unique.
        For Each r As DsCategoriaRiesgo.TblCategoriaRiesgoRow In dsCategorias.TblCategoriaRiesgo
            dt.Columns.Add(r.descripcionCategoria, typeString)
        Next

        ' Only the ID and name are filled here. The category cells stay empty until TextBoxes are
        ' added after binding.
        For Each r As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFactores.TblFactorRiesgoProceso
            dr = dt.NewRow
            dr(columnaI) = r.idFactorRiesgo
            dr(columnaN) = r.descripcionFactor
            dt.Rows.Add(dr)
        Next

        gvMatriz.DataSource = dt
        gvMatriz.DataBind()

        gvMatriz.HeaderRow.Cells(0).Visible = True
        gvMatriz.HeaderRow.Cells(1).Visible = True

        Dim cells As TableCell

        Dim dsDatosFactorRiesgoProcesoCategoria As DsFactorRiesgoCategoriaProceso
        For Each row As GridViewRow In gvMatriz.Rows
            If row.RowType = DataControlRowType.DataRow Then
                row.Cells(0).Visible = True
                row.Cells(0).Font.Bold = True
                row.Cells(1).Font.Bold = False
                ' Visits every cell from the first category column to the last, including the
                ' three trailing columns that later hold the total, percentage and rank.
                For columna = 2 To row.Cells.Count - 1
                    cells = row.Cells(columna)
                    Dim txtImpacto As New TextBox
                    txtImpacto.Width = 40
                    txtImpacto.Height = 17
                    txtImpacto.MaxLength = 3

                    txtImpacto.BorderColor = Color.Transparent
                    txtImpacto.BorderStyle = BorderStyle.None
                    cells.Controls.Add(txtImpacto)

                    Dim id As New Label
                    id.Text = dsCategorias.TblCategoriaRiesgo(columna - 2).idModeloCategoria
                    id.Visible = False
                    cells.Controls.Add(id)

                    ' The factor ID is read back from the rendered text of cell 0, so it must
                    ' still be the plain number bound from idFactorRiesgo.
                    dsDatosFactorRiesgoProcesoCategoria = planeacionAuditoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(id.Text, row.Cells(0).Text, CInt(Request("idTipoAuditoria")), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                    Dim peso As Decimal = Nothing
                    Dim dsDatosFactor As DsFactorRiesgoCategoriaProceso

                    ' When several rows come back, the last one's pesoCategoriaFactor wins. A null
                    ' weight, or no rows at all, leaves peso at zero.
                    For Each rows As DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow In dsDatosFactorRiesgoProcesoCategoria.TblFactorRiesgoCategoria
                        If rows.IspesoCategoriaFactorNull Then
                            peso = Nothing
                        Else
                            peso = rows.pesoCategoriaFactor
                        End If

                        ' Each of the three branches marks the same thing: the last three columns
                        ' turn red. This happens only when at least one category-weight row was
                        ' returned.
                        If (columna = row.Cells.Count - 3) Then
                            txtImpacto.ForeColor = System.Drawing.Color.Red
                        ElseIf columna = row.Cells.Count - 2 Then
                            txtImpacto.ForeColor = System.Drawing.Color.Red
                        ElseIf columna = row.Cells.Count - 1 Then
                            txtImpacto.ForeColor = System.Drawing.Color.Red
                        End If
                    Next

                    ' Rows whose factor ID is zero or negative get an impact of 0 without a weight
                    ' lookup.
                    If row.Cells(0).Text > 0 Then

                        dsDatosFactor = planeacionAuditoria.ConsultarFactoresRiesgoPorProcesoPesoUnidad(CInt(Request("idTipoAuditoria")), CInt(Request("IdTrabajoAuditoria")), CInt(row.Cells(0).Text), CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

                        ' The impact is the category weight taken as a percentage of the factor
                        ' weight, from the first returned row. For example, peso 40 and pesoFactor
                        ' 25 give 0.40 × 25 = 10.00.
                        txtImpacto.Text = Math.Round(((peso / 100) * CDec(dsDatosFactor.Tables(0).Rows(0).Item("pesoFactor"))), 2)
                    Else
                        txtImpacto.Text = 0
                    End If

                    txtImpacto.BackColor = System.Drawing.Color.Transparent
                    txtImpacto.ReadOnly = False

                    txtImpacto.Font.Size = 10

                    Dim porcent As New Label()
                    porcent.Text = txtImpacto.Text
                Next
                columna = 2
            End If
        Next

        Return dt
    End Function
#End Region

#Region "Totales"

    ''' <summary>
    ''' Adds each column down rows 0 through Count-3 and writes the result into row Count-3, the
    ''' totals row. Row Count-3 is itself inside the summed range. The column range runs to Count-3,
    ''' so the corner cell (Count-3, Count-3) receives the sum of the row totals that SumaImpactos
    ''' wrote, which is the grand total.
    ''' </summary>
    Private Sub TotalesPoFila()
        Dim columnasMaxi As Integer = gvMatriz.Rows(0).Cells.Count - 3
        Dim renglonMaxi As Integer = gvMatriz.Rows.Count - 3
        Dim total1 As Decimal = 0
        ' Only gvMatriz.Rows(0).RowType is tested inside the loop, not the row being read.
        For column As Integer = 2 To columnasMaxi Step +1
            Dim totalImpacto As Decimal = 0
            For renglon As Integer = 0 To renglonMaxi Step +1
                If Not gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                Else
                    Dim campoTo1 As TextBox
                    campoTo1 = DirectCast(gvMatriz.Rows(renglon).Cells(column).Controls(0), TextBox)
                    totalImpacto = totalImpacto + CDec(campoTo1.Text)
                End If
            Next
            ' The totals row is found by its position from the bottom of the grid, not by any
            ' marker.
            DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(column).Controls(0), TextBox).Text = totalImpacto 'Mostrar total por columna
            DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(column).Controls(0), TextBox).ForeColor = System.Drawing.Color.DarkOrange 'Mostrar total por columna
            DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(column).Controls(0), TextBox).Font.Bold = True 'Mostrar total por columna 

            'En esta linea realizas el calclo para tener el total de los totales
            total1 = total1 + totalImpacto
        Next


        ' The two percentage corners are fixed at 100: the bottom of the row-percentage column and
        ' the end of the column-percentage row. The remaining corner cells are blanked so they
        ' show no stray impact values.
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).Text = "100"
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text = "100"

        ' A blank cell cannot go through CDec. The later methods stay clear of these cells because
        ' their loops stop at Count-4.
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), TextBox).Text = ""
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).Text = ""

        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), TextBox).Text = ""
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text = ""


        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).Text = ""
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), TextBox).Text = ""

        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).ForeColor = System.Drawing.Color.DarkViolet
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).ForeColor = System.Drawing.Color.DarkViolet
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).ForeColor = System.Drawing.Color.DarkViolet

        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Font.Bold = True
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).Font.Bold = True
        DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Font.Bold = True


    End Sub

    ''' <summary>
    ''' For every grid row, including the last three, sums the cells from column 2 up to and
    ''' including column Count-3. It then overwrites column Count-3 with that sum, which
    ''' TotalesPoFila later adds up.
    ''' </summary>
    Private Sub SumaImpactos()
        Dim columnaTotales As Integer
        Dim filaMatriz As GridViewRow
        Dim campoImpacto As TextBox
        Dim total As Decimal = 0

        For Each filaMatriz In gvMatriz.Rows

            Dim totalImpacto As Decimal = 0
            ' Cells holding 0 are skipped, which does not change the sum. A blank cell would fail
            ' the comparison with 0.
            For columnaTotales = 2 To filaMatriz.Cells.Count - 3 Step +1 'siempre -3
                campoImpacto = DirectCast(filaMatriz.Cells(columnaTotales).Controls(0), TextBox)
                'funcion para sumar impactos
                If campoImpacto.Text = 0 Then

                Else
                    totalImpacto = totalImpacto + CDec(campoImpacto.Text())
                End If
            Next

            ' The row total replaces whatever impact CrearMatriz put in that column's TextBox.
            DirectCast(filaMatriz.Cells(filaMatriz.Cells.Count - 3).Controls(0), TextBox).Text = totalImpacto 'Mostrar total por columna 'impactos es igual a la variable columnas

            'estos son los colores
            DirectCast(filaMatriz.Cells(filaMatriz.Cells.Count - 3).Controls(0), TextBox).ForeColor = Drawing.Color.DarkOrange 'Mostrar total por columna
            DirectCast(filaMatriz.Cells(filaMatriz.Cells.Count - 3).Controls(0), TextBox).Font.Bold = True 'Mostrar total por columna 

            total = total + totalImpacto
        Next

    End Sub

    ''' <summary>
    ''' For each plain category column (2 through Count-4), adds rows 0 through Count-4. The sum
    ''' goes into the totals row, and the sum's share of the grand total, in percent, goes into the
    ''' row below it.
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()
        Dim total1 As Decimal = 0
        ' The upper bound Count-4 leaves out the total, percentage and rank columns.
        Dim columnasMaxi As Integer = gvMatriz.Rows(0).Cells.Count - 4
        Dim T(columnasMaxi) As Decimal
        Dim renglon As Integer
        For columna1 As Integer = 2 To columnasMaxi Step +1
            Dim total2 As Decimal = 0
            For renglon = 0 To gvMatriz.Rows.Count - 4 Step +1
                If Not gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                Else
                    Dim campo1 As TextBox
                    campo1 = DirectCast(gvMatriz.Rows(renglon).Cells(columna1).Controls(0), TextBox)
                    total2 = total2 + CDec(campo1.Text)

                End If
            Next

            ' After a VB For loop ends, its counter sits one step past the limit. So renglon is
            ' Rows.Count-3 here, the totals row, and renglon + 1 is the percentage row.
            DirectCast(gvMatriz.Rows(renglon).Cells(columna1).Controls(0), TextBox).Text = total2
            ' The percentage is the column total × 100 divided by the grand total from the corner
            ' cell. For example, 25 × 100 / 200 = 12.5. The divisor is the corner cell's text,
            ' converted for a Double division.
            DirectCast(gvMatriz.Rows(renglon + 1).Cells(columna1).Controls(0), TextBox).Text = Math.Round(Convert.ToDouble(total2 * 100) / (DirectCast(gvMatriz.Rows(renglon).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text), 2)
            DirectCast(gvMatriz.Rows(renglon + 1).Cells(columna1).Controls(0), TextBox).ForeColor = System.Drawing.Color.Red
        Next

    End Sub

    ''' <summary>
    ''' For each factor row (0 through Count-4), adds the plain category cells and writes that sum
    ''' as a percentage of the grand total into column Count-2. RankingPorFila later sorts this
    ''' column.
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim renglon As Integer
        Dim columna As Integer
        Dim totaln2 As Decimal = Nothing

        ' The last three rows are excluded because they hold totals, percentages and ranks.
        For renglon = 0 To gvMatriz.Rows.Count - 4 Step +1
            Dim total2 As Decimal = 0
            For columna = 2 To gvMatriz.Rows(0).Cells.Count - 4 Step +1 'siempre -4 por las columnas de suma y poncentajes
                Dim campoPonderacion As TextBox
                campoPonderacion = DirectCast(gvMatriz.Rows(renglon).Cells(columna).Controls(0), TextBox)
                If campoPonderacion.Text = 0 Then

                Else
                    total2 = total2 + CDec(campoPonderacion.Text)

                End If
            Next
            ' The grand total is the corner cell that TotalesPoFila filled, so this must run after
            ' it.
            Dim totalGeneral As Decimal = CDec(DirectCast(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text)
            ' A zero grand total yields 0 instead of dividing. For example, a row sum of 30 with a
            ' grand total of 200 gives 15.
            DirectCast(gvMatriz.Rows(renglon).Cells(gvMatriz.Rows(renglon).Cells.Count - 2).Controls(0), TextBox).Text = If(totalGeneral <> 0, Math.Round((total2 * 100) / totalGeneral, 2), 0)
            DirectCast(gvMatriz.Rows(renglon).Cells(gvMatriz.Rows(renglon).Cells.Count - 2).Controls(0), TextBox).ForeColor = Drawing.Color.Red
            totaln2 = totaln2 + total2
        Next


    End Sub

    ''' <summary>
    ''' Recomputes each plain category column's total into the totals row and ranks the columns from
    ''' the highest total down. Each rank number goes into the bottom row of that column.
    ''' </summary>
    Private Sub Rankingporcolumna()

        Dim columnasMaxi As Integer = gvMatriz.Rows(0).Cells.Count - 4

        ' With columns 2 through columnasMaxi, the array has columnasMaxi - 1 slots, one per plain
        ' category column, indexed by column - 2.
        Dim T(columnasMaxi - 2) As Decimal
        Dim renglon As Integer
        For columna1 As Integer = 2 To columnasMaxi Step +1
            Dim total2 As Decimal = 0
            For renglon = 0 To gvMatriz.Rows.Count - 4 Step +1
                If Not gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                Else
                    Dim campo1 As TextBox
                    campo1 = DirectCast(gvMatriz.Rows(renglon).Cells(columna1).Controls(0), TextBox)
                    total2 = total2 + CDec(campo1.Text)
                End If

            Next
            DirectCast(gvMatriz.Rows(renglon).Cells(columna1).Controls(0), TextBox).Text = total2
            T(columna1 - 2) = total2
        Next

        ' Sorting ascending and then reversing gives descending order, so index j holds the (j +
        ' 1)-th largest total.
        Array.Sort(T)
        Array.Reverse(T)

        Dim acumulador As Integer = 0

        Dim tablaRespuesta2 As GridViewRow
        Dim TO1 As TextBox

        Dim tablaRespuesta As GridViewRow

        tablaRespuesta2 = gvMatriz.Rows(gvMatriz.Rows.Count - 3)
        tablaRespuesta = gvMatriz.Rows(gvMatriz.Rows.Count - 1)
        ' For each rank, the first column from the left whose total matches and whose rank cell is
        ' not yet positive gets j + 1. Exit For then stops the search. Ties get consecutive
        ' distinct ranks from left to right. For example, totals 30, 20, 20 rank as 1, 2, 3.
        For j As Integer = 0 To (T.Length - 1) Step +1
            For i As Integer = 2 To tablaRespuesta2.Cells.Count - 4 Step +1
                TO1 = DirectCast(tablaRespuesta2.Cells(i).Controls(0), TextBox)
                If CDec(TO1.Text()) = T(j) Then
                    Dim entero2 As Integer
                    Dim campoRango As TextBox
                    entero2 = j + 1
                    campoRango = DirectCast(tablaRespuesta.Cells(i).Controls(0), TextBox)
                    ' A rank cell already holding a positive number is treated as taken and
                    ' skipped, and the scan goes on to the next column.
                    If CDec(campoRango.Text) > 0 Then


                    Else
                        campoRango.Text = entero2
                        campoRango.ForeColor = System.Drawing.Color.DarkRed

                        Exit For
                    End If
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Ranks the factor rows by the percentage in column Count-2, highest first, and writes each
    ''' rank into column Count-1 of that row. Ties are handled the same way as in Rankingporcolumna.
    ''' </summary>
    Private Sub RankingPorFila()

        ' There is one slot per factor row, 0 through Count-4. Values are rounded to two decimals
        ' so that the comparison below matches the array.
        Dim TP(gvMatriz.Rows.Count - 4) As Decimal
        For F As Integer = 0 To gvMatriz.Rows.Count - 4 Step +1
            TP(F) = Math.Round(CDec(DirectCast(gvMatriz.Rows(F).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).Text), 2)
        Next


        Array.Sort(TP)
        Array.Reverse(TP)

        Dim RFA As Integer = 0
        ' For each rank position, the first row in grid order with a matching percentage and no
        ' positive rank yet takes j + 1.
        For j As Integer = 0 To (TP.Length - 1) Step +1 'es el ancho del arreglo

            For i As Integer = 0 To gvMatriz.Rows.Count - 4 Step +1
                If Math.Round(CDec(DirectCast(gvMatriz.Rows(i).Cells(gvMatriz.Rows(0).Cells.Count - 2).Controls(0), TextBox).Text), 2) = Math.Round(TP(j), 2) Then
                    ' A rank cell whose value is already above zero is left alone, which keeps
                    ' tied rows on distinct ranks.
                    If (CDbl(DirectCast(gvMatriz.Rows(i).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), TextBox).Text) > 0) Then

                    Else
                        DirectCast(gvMatriz.Rows(i).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), TextBox).Text = j + 1
                        DirectCast(gvMatriz.Rows(i).Cells(gvMatriz.Rows(0).Cells.Count - 1).Controls(0), TextBox).ForeColor = System.Drawing.Color.DarkRed
                        Exit For
                    End If 'end impactos y text
                End If
            Next

        Next

    End Sub
#End Region

#Region "Botones"
    ''' <summary>
    ''' Redirects to the prioritization report and passes on the current company, audit type, job,
    ''' period and user from the query string, with moduloplaneacion set to 1.
    ''' </summary>
    Protected Sub btnreporte_Click(sender As Object, e As EventArgs) Handles btnreporte.Click
        Response.Redirect("../Reportes/audPlaneacionAuditoria/ReportePriorizacionProcesosPorNivelSeg.aspx?IdEmpresa=" + Request("IdEmpresa") + "&IdTipoAuditoria=" + Request("IdTipoAuditoria") + "&IdTrabajoAuditoria=" + Request("idTrabajoAuditoria") + "&moduloplaneacion=" + "1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))

    End Sub

    ''' <summary>
    ''' Picks the exposure report from the drop-down: "2" goes to the per-factor report and "3" to
    ''' the per-category report. Any other value leaves the user on this page.
    ''' </summary>
    Protected Sub btnReporteExpoRiesgo_Click(sender As Object, e As EventArgs) Handles btnReporteExpoRiesgo.Click
        Dim Opciones As String = drpReportes.SelectedValue

        If Opciones = "2" Then
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosFactor.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdTrabajoAuditoria=" + Request("IdTrabajoAuditoria") + "&IdTipoAuditoria=" + Request("idTipoAuditoria") + "&moduloplaneacion=" + "1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
        ElseIf Opciones = "3" Then
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosExpoARiesgosCategoria.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdTrabajoAuditoria=" + Request("IdTrabajoAuditoria") + "&IdTipoAuditoria=" + Request("idTipoAuditoria") + "&moduloplaneacion=" + "1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Data rows add their ponderacionFactor and pesoFactor to the page fields. GridView binds the
    ''' footer after all data rows, so the footer shows the complete sums.
    ''' </summary>
    Protected Sub gvListaFactoresProceso_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaFactoresProceso.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            totalponderacion = totalponderacion + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "ponderacionFactor"))
            totalpesoFactor = totalpesoFactor + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "pesoFactor"))

        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            ' Footer cells 1, 2 and 5 are written by position, so they must line up with the
            ' grid's column layout in the markup.
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "lblpuntajeSeguridad"))

            e.Row.Cells(2).Text = totalponderacion
            e.Row.Cells(5).Text = totalpesoFactor
            e.Row.Cells(1).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = System.Drawing.Color.DarkOrange
        End If
    End Sub
End Class
