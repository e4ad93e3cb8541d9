Imports System.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
''' <summary>
''' Report for one company, fiscal year and sector. The detail columns are built at run time from
''' the risk categories, and the report footer holds the chart.
''' </summary>
Public Class ReporteResultadosFactoresSegunExpoRiesgo
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' InitializeComponent must run first because it registers the five report parameters by name.
    ''' Every property setter below then indexes Me.ReportParameters with one of those names.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Backing field for the ModuloPlaneacion property. The data handlers read it through the
    ''' property, never through the parameter.
    ''' </summary>
    Dim _moduloPlaneacion As Integer
    ''' <summary>
    ''' Only the detail table uses this value: the category query and the per-category impact query
    ''' take it. The chart query and the sum, percentage and ranking calls do not.
    ''' </summary>
    Public Property ModuloPlaneacion() As Integer

        Get
            Return _moduloPlaneacion
        End Get
        Set(ByVal value As Integer)
            ' Setting the property also sets the report parameter of the same name. The page
            ' header expressions read Parameters.*, not this field.
            InicializarModuloPlaneacion(value)
            ' The parameter is written before the field. If that write throws, the field keeps its
            ' previous value.
            _moduloPlaneacion = value
        End Set
    End Property
    ''' <summary>
    ''' The name passed to ReportParameters must match the Integer parameter "ModuloPlaneacion"
    ''' registered in InitializeComponent. A mismatch makes the setter fail rather than silently
    ''' doing nothing.
    ''' </summary>
    Protected Sub InicializarModuloPlaneacion(ByVal ModuloPlaneacion As Integer)
        Me.ReportParameters("ModuloPlaneacion").Value = ModuloPlaneacion
    End Sub
    ''' <summary>
    ''' Backing field for IdSector. It stays 0 until the property is set.
    ''' </summary>
    Dim _idSector As Integer
    ''' <summary>
    ''' Only the factor query and the per-category impact query take the sector. The chart,
    ''' MostrarReporte and the sum, percentage and ranking calls ignore it.
    ''' </summary>
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            InicializarSector(value)
            _idSector = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the Integer parameter "IdSector". No header expression in this report reads that
    ''' parameter.
    ''' </summary>
    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub

    ''' <summary>
    ''' Backing field for AnnoFiscal, shared by both data handlers.
    ''' </summary>
    Dim _annoFiscal As Integer
    ''' <summary>
    ''' The chart query, every detail query and the header's period text all depend on this value.
    ''' The period text reads it through Parameters.AnnoFiscal in TextBox2.
    ''' </summary>
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            InicializarannoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps Parameters.AnnoFiscal equal to the field so PeriodoAnual in the header shows the same
    ''' year the data queries use.
    ''' </summary>
    Protected Sub InicializarannoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    ''' <summary>
    ''' Backing field for IdEmpresa, used as the first key of every data query in both handlers.
    ''' </summary>
    Dim _idEmpresa As Integer
    ''' <summary>
    ''' Besides the queries, TextBox21 shows this company's name through
    ''' NombreEmpresaAud(Parameters.IdEmpresa). That makes the parameter copy written here just as
    ''' necessary as the field.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' Writes the Integer parameter "IdEmpresa" that TextBox21's expression passes to
    ''' NombreEmpresaAud.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    ''' <summary>
    ''' Backing field for the auditing-company id, passed as the last argument of every data query.
    ''' </summary>
    Dim _idEmpresaAuditora As Integer
    ''' <summary>
    ''' TextBox24 shows this company's name through NombreEmpresaActual. Its report parameter is
    ''' registered with no Type, unlike the other four, and the expression wraps it in Cint before
    ''' the call.
    ''' </summary>
    Public Property IdEmpresaAuditora() As Integer
        Get
            Return _idEmpresaAuditora
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresaAuditora(value)
            _idEmpresaAuditora = value
        End Set
    End Property
    ''' <summary>
    ''' Writes the untyped parameter "IdEmpresaAuditora". TextBox24 converts it with Cint when it
    ''' evaluates.
    ''' </summary>
    Protected Sub InicializarEmpresaAuditora(ByVal IdEmpresaAuditora As Integer)
        Me.ReportParameters("IdEmpresaAuditora").Value = IdEmpresaAuditora
    End Sub
    ''' <summary>
    ''' Shared so report expressions can call it. TextBox24 passes Parameters.IdEmpresaAuditora here. It
    ''' reads the first row of the company table, so an empty result raises an exception.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresaAuditora As Integer)
        ' Typed against the service interface. The concrete service comes from the locator on each
        ' call, so every evaluation of TextBox24 runs a fresh load.
        Dim servicio As LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa
        Dim datos As LogicaNegocio.DsEmpresa

        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)
        datos = servicio.CargarEmpresa(IdEmpresaAuditora)
        ' The function has no As clause, so it returns Object. The expression engine receives the
        ' column value unchanged.
        Return datos.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' These Shared resource getters let report expressions such as "=PO()" and "=Factores()" fetch
    ''' localized labels.
    ''' </summary>
    Public Shared Function PO() As String
        ' My.Resources resolves the string for the resource culture at call time. The same report
        ' therefore prints different labels under different UI cultures.
        Return My.Resources.Idioma.PorcentajeO
    End Function
    ''' <summary>
    ''' Used by TextBox6, the caption under the chart, which names the X axis categories.
    ''' </summary>
    Public Shared Function Factores() As String
        Return My.Resources.Idioma.Factor
    End Function
    ''' <summary>
    ''' pageInfoTextBox appends PageNumber directly to this label, so any separator between the word
    ''' and the number must be part of the resource text.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Label for TextBox18. The expression appends a colon, and TextBox24 sits beside it with the
    ''' actual name.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    ''' <summary>
    ''' Report expressions choose between this overload and the parameterless one by argument count.
    ''' "=NombreEmpresaAud(Parameters.IdEmpresa)" gets the company name and "=NombreEmpresaAud()"
    ''' gets the label.
    ''' </summary>
    Public Shared Function NombreEmpresaAud(ByVal IdEmpresa As Integer)
        ' Same lookup as NombreEmpresaActual, but keyed by the audited company id. It also throws
        ' when the query returns no rows.
        Dim servicio As LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa
        Dim datos As LogicaNegocio.DsEmpresa

        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)
        datos = servicio.CargarEmpresa(IdEmpresa)
        ' Takes the first row only. If several rows came back, the rest would be ignored.
        Return datos.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' The label for TextBox20, to which the expression appends a colon. It sits to the left of
    ''' TextBox21's value.
    ''' </summary>
    Public Shared Function NombreEmpresaAud() As String
        Return My.Resources.Idioma.NombreEmpresaAud
    End Function

    ''' <summary>
    ''' Title text for TextBox4 in the page header, so it repeats on every page.
    ''' </summary>
    Public Shared Function ReporteResultadosFactoresExpoRiesgo() As String
        Return My.Resources.Idioma.ReporteResultadosFactoresExpoRiesgo
    End Function

    ''' <summary>
    ''' Binds one bar per factor showing porcentajeObtenido, labelled by factor id.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        ' A single unnamed series needs no legend.
        Chart1.Legend.Visible = False

        ' Create new series
        Dim Series1 As New ChartSeries
        Series1.Name = ""
        ' With a single series, a stacked bar type draws one plain bar per item.
        Series1.Type = ChartSeriesType.StackedBar
        ' These series-wide colours are the starting point only. The palette loop below gives
        ' every item its own pair.
        Series1.Appearance.FillStyle.MainColor = Color.LightBlue
        Series1.Appearance.FillStyle.SecondColor = Color.Blue
        Series1.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Series1.Appearance.TextAppearance.TextProperties.Color = Color.Black
        Series1.Appearance.LabelAppearance.LabelLocation = CType(0, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)


        'Remove all categories prior filling and series binding
        Chart1.Series.Clear()
        ' Clearing both leaves the series list and the axis holding only what is added below.
        Chart1.PlotArea.XAxis.Clear()

        'Crear colores de las barras
        Dim ColorPrimario() As Color = {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed,
                 Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        ' Both arrays are read with the same counter, so entry k of each forms the main and second
        ' fill of one bar. The counter reset below is fixed at 8, so both arrays must keep at
        ' least nine entries. Any extra entries would never be reached.
        Dim ColorSecundario() As Color = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange,
                   Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}


        'Create series items and add them to the series
        Dim daoHisFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
        Dim daoPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)

        ' This query takes company, year and auditing company only. The chart is not filtered by
        ' IdSector or ModuloPlaneacion, while the detail table's factor query takes IdSector.
        Dim histPonderacionFactoresDT As LogicaNegocio.DsHistoricoExpoARiesgosFactor = daoHisFactor.ConsultarPonderacionFactoresDescParaReporte(IdEmpresa, AnnoFiscal, IdEmpresaAuditora)
        ' Each factor adds one bar and one axis label in the same pass, so bars and labels stay
        ' paired by position. Their order is the order the query returns.
        For Each filaFactor As LogicaNegocio.DsHistoricoExpoARiesgosFactor.TblHistoricoExpoARiesgosFactorRow In histPonderacionFactoresDT.TblHistoricoExpoARiesgosFactor
            ' Bar height is the factor's obtained percentage, converted to Double for AddItem. The
            ' Y axis scales to the largest of these values.
            Series1.AddItem(Convert.ToDouble(filaFactor.porcentajeObtenido))
            ' The axis shows the factor id as text, for example 7 becomes "7". Readers match bars
            ' to detail rows by that id, since the description is not drawn here.
            Chart1.PlotArea.XAxis.AddItem(CStr(filaFactor.idFactorRiesgo))

        Next
        ' Palette index shared by the main and second colour arrays, advanced once per bar.
        Dim con As Integer = 0
        ' Items 1 to 9 take palette entries 0 to 8. The tenth item resets the counter, so the
        ' palette cycles from entry 0 again.
        For Each data As ChartSeriesItem In Series1.Items
            If con > 8 Then
                con = 0
            End If
            ' Item-level colours are set after all items exist, so every bar gets a pair
            ' regardless of how many factors the query returned.
            data.Appearance.FillStyle.MainColor = ColorPrimario(con)
            data.Appearance.FillStyle.SecondColor = ColorSecundario(con)
            con = con + 1
        Next
        ''''''''''''personalizer eje X nombre de cada categoria
        Chart1.PlotArea.XAxis.AutoScale = False
        ' Turns off aligned and automatic label placement so the fixed Y offset below takes
        ' effect.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' The fixed offset is used only because Auto is False on the previous line. With Auto on,
        ' the chart would place the labels itself.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        ' Labels stay horizontal. Many factors with long ids could make neighbouring labels
        ' overlap, since nothing here rotates or skips them.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = CType(1, Telerik.Reporting.Charting.Styles.ChartAxisVisibility)
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        'End series binding
        Chart1.Series.Add(Series1)

    End Sub
    ''' <summary>
    ''' Builds one row per factor: id, description, one impact per risk category, then summed
    ''' impact, weighting and ranking. It also adds the matching header and detail text boxes on
    ''' every call.
    ''' </summary>
    Private Sub ReporteResultadosFactoresSegunExpoRiesgo_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim dtFinal As DataTable = New DataTable("Table")
        Dim daoPlanAuditorias As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        ' This service supplies the factor list, the per-category impacts and the sum, percentage
        ' and ranking values. Every detail cell except the description comes through it.
        daoPlanAuditorias = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoCEmpresa As LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa
        daoCEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)
        ' These queries read the property fields, while the header expressions read the report
        ' parameters; the setters keep both in step.
        Dim dsFactores As LogicaNegocio.DsFactorRiesgoEntidadAuditada = daoPlanAuditorias.ConsultarFactoresRiesgoPorEntidadAuditada(IdEmpresa, IdSector, AnnoFiscal, IdEmpresaAuditora)
        ' Created directly rather than through a locator, unlike the other services in this
        ' handler.
        Dim daoModelos As New AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo
        ' The category rows fix three things: how many dynamic columns exist, their order and
        ' their header text. The same table is indexed again by position when rows are filled, so
        ' it must not be re-queried or re-sorted in between.
        Dim dsCategorias As LogicaNegocio.DsCategoriaRiesgo = daoModelos.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(IdEmpresa, AnnoFiscal, ModuloPlaneacion, "")
        dtFinal.Clear()

        'Crear data table a partir del dataset de las categorias.
        Dim table1 As New DataTable()
        Dim column1 As System.Type = System.Type.GetType("System.Int32")
        Dim column2 As System.Type = System.Type.GetType("System.String")
        Dim column As System.Type = System.Type.GetType("System.String")
        Dim column3 As System.Type = System.Type.GetType("System.String")
        Dim column4 As System.Type = System.Type.GetType("System.String")
        Dim encabezadoFactoresCreado As Boolean = True


        ' idFactorRiesgo is the only Int32 column. Every column added later uses the String type,
        ' so all numeric results below end up stored as text.
        table1.Columns.Add("idFactorRiesgo", column1)
        table1.Columns.Add("descripcionFactor", column2)



        ' Counts the dynamic columns placed so far. It sets each box's x position and its name
        ' suffix, and is later reused as the row loop's column index.
        Dim columnas As Integer = 0
        ' Removes header labels left by an earlier call. It walks backwards so RemoveAt does not
        ' shift items still to be visited. The designer's TextBox7 does not match the prefix and
        ' stays. Without this removal, each call would stack a new set of labels over the old
        ' ones.
        For i As Integer = Me.ReportHeaderSection1.Items.Count - 1 To 0 Step -1
            If Me.ReportHeaderSection1.Items(i).Name.StartsWith("txtNombreCategoria") Then
                Me.ReportHeaderSection1.Items.RemoveAt(i)
            End If
        Next
        ' Removes the previous call's detail cells in the same backwards way. TextBox10 does not
        ' match "txtCategoria" and is kept.
        For i As Integer = Me.DetailSection1.Items.Count - 1 To 0 Step -1
            If Me.DetailSection1.Items(i).Name.StartsWith("txtCategoria") Then
                Me.DetailSection1.Items.RemoveAt(i)
            End If
        Next
        ' Adds one String column per category, named by its id. For example, id 14 gives
        ' "categoria14", and the detail box below binds to that same name.
        For Each dtRowCatCab As LogicaNegocio.DsCategoriaRiesgo.TblCategoriaRiesgoRow In dsCategorias.TblCategoriaRiesgo
            table1.Columns.Add("categoria" & CStr(dtRowCatCab.idCategoriaRiesgo), column2)
            Dim txtNombreCategoria As New TextBox
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreCategoria})
            ' Each column starts at 5.9076 + 2.2327 × index cm and is 2.0327 cm wide, leaving 0.2
            ' cm between columns: index 0 starts at 5.91 cm, index 1 at 8.14 cm. Header and detail
            ' boxes share this formula so labels sit above their values. With three categories the
            ' last column ends near 19.10 cm, inside the 20 cm report width. A fourth category
            ' pushes it to about 21.34 cm.
            txtNombreCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            ' The suffix is the position, not the id. The removal loops match only the prefix, so
            ' they find these boxes whatever suffix they carry.
            txtNombreCategoria.Name = "txtNombreCategoria" & CStr(columnas)

            txtNombreCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))

            ' Reads the label by position rather than from dtRowCatCab. Both point to the same row
            ' because columnas starts at 0 and rises once per iteration of this loop.
            txtNombreCategoria.Value = dsCategorias.TblCategoriaRiesgo(columnas).descripcionCategoria

            txtNombreCategoria.Style.Font.Bold = True
            txtNombreCategoria.Style.TextAlign = HorizontalAlign.Center


            Dim txtCategoria As New TextBox
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtCategoria})
            ' Uses the same x formula and index as the header box above, so each value cell sits
            ' under its label.
            txtCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtCategoria.Name = "txtCategoria" & CStr(columnas)
            txtCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            ' The detail cell binds by category id, while the box name uses the position index.
            txtCategoria.Value = "=Fields.categoria" & CStr(dtRowCatCab.idCategoriaRiesgo)

            ' Detail cells get a solid border, while header labels are bold with none. Together
            ' they form the visible grid.
            txtCategoria.Style.BorderStyle.Default = BorderType.Solid
            txtCategoria.Style.TextAlign = HorizontalAlign.Center

            ' Advancing here keeps the header name suffix, the detail name suffix and the x
            ' position in step for the next category.
            columnas += 1

        Next
        ' After the category loop columnas always equals the category count, so this block and the
        ' two after it always run. They add the sum, percentage and ranking columns in that order,
        ' and each increments columnas so the next condition holds.
        If columnas = dsCategorias.TblCategoriaRiesgo.Count Then
            Dim columnasAux As Integer = columnas + 1
            ' The trailing columns are named by position (category count + 1, + 2, + 3) with their
            ' own prefix, not by a category id. With 3 categories they are resumen4, resumen5 and
            ' resumen6. The detail text box below must bind to that same name.
            table1.Columns.Add("resumen" & CStr(columnasAux), column2)
            Dim txtNombreCategoria As New TextBox
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreCategoria})
            txtNombreCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtNombreCategoria.Name = "txtNombreCategoria" & CStr(columnas)
            txtNombreCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            ' The header for the first trailing column uses the sum-of-impact label. Its cells are
            ' filled from ObtenerImpactoFactorPorExpoARiesgo in the row loop.
            txtNombreCategoria.Value = My.Resources.Idioma.SumaImpactoExpoRiesgo
            txtNombreCategoria.Style.Font.Bold = True
            txtNombreCategoria.Style.TextAlign = HorizontalAlign.Center
            Dim txtCategoria As New TextBox
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtCategoria})
            txtCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtCategoria.Name = "txtCategoria" & CStr(columnas)
            txtCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            txtCategoria.Value = "=Fields.resumen" & CStr(columnasAux)
            txtCategoria.Style.BorderStyle.Default = BorderType.Solid
            txtCategoria.Style.TextAlign = HorizontalAlign.Center

            ' Moves to the next slot so the percentage block's condition, category count + 1,
            ' holds.
            columnas += 1
        End If
        If columnas = (dsCategorias.TblCategoriaRiesgo.Count + 1) Then
            Dim columnasAux As Integer = columnas + 1
            table1.Columns.Add("resumen" & CStr(columnasAux), column2)
            Dim txtNombreCategoria As New TextBox
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreCategoria})
            txtNombreCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtNombreCategoria.Name = "txtNombreCategoria" & CStr(columnas)
            txtNombreCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            ' The percentage header reuses PorcentajeO, the same text PO() returns for the chart's
            ' vertical title.
            txtNombreCategoria.Value = My.Resources.Idioma.PorcentajeO
            txtNombreCategoria.Style.Font.Bold = True
            txtNombreCategoria.Style.TextAlign = HorizontalAlign.Center
            Dim txtCategoria As New TextBox
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtCategoria})
            txtCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtCategoria.Name = "txtCategoria" & CStr(columnas)
            txtCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            txtCategoria.Value = "=Fields.resumen" & CStr(columnasAux)
            txtCategoria.Style.BorderStyle.Default = BorderType.Solid
            txtCategoria.Style.TextAlign = HorizontalAlign.Center

            ' Moves to the slot the ranking block expects, category count + 2.
            columnas += 1
        End If
        ' The last trailing column. Unlike the two blocks before it, this block does not advance
        ' columnas, because the row loop reassigns it straight away.
        If columnas = (dsCategorias.TblCategoriaRiesgo.Count + 2) Then
            Dim columnasAux As Integer = columnas + 1
            table1.Columns.Add("resumen" & CStr(columnasAux), column2)
            Dim txtNombreCategoria As New TextBox
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreCategoria})
            txtNombreCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtNombreCategoria.Name = "txtNombreCategoria" & CStr(columnas)
            txtNombreCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            ' The ranking header. Its cells hold the integer the service returns for each factor.
            txtNombreCategoria.Value = My.Resources.Idioma.Ranking
            txtNombreCategoria.Style.Font.Bold = True
            txtNombreCategoria.Style.TextAlign = HorizontalAlign.Center
            Dim txtCategoria As New TextBox
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtCategoria})
            txtCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.407607078552246 + 2.232703685760498 * columnas + 0.5, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, UnitType.Cm))
            txtCategoria.Name = "txtCategoria" & CStr(columnas)
            txtCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.032703685760498, UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.059999984502792356, UnitType.Cm))
            txtCategoria.Value = "=Fields.resumen" & CStr(columnasAux)
            txtCategoria.Style.BorderStyle.Default = BorderType.Solid
            txtCategoria.Style.TextAlign = HorizontalAlign.Center

        End If
        'Crear filas de datos, debe recorrer las categorias a la vez que los factores...
        For Each dtRowFac As LogicaNegocio.DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactores.TblFactorRiesgoEntidadAuditada
            Dim dr As DataRow = table1.NewRow()
            dr("idFactorRiesgo") = dtRowFac.idFactorRiesgo
            dr("descripcionFactor") = dtRowFac.descripcionFactor
            ' Set only in the ranking block. It stays 0 only if that block is skipped.
            Dim Ranking As Integer = 0
            Dim histExpoARiesgosFactor As LogicaNegocio.DsHistoricoExpoARiesgosFactor

            ' table1 holds 2 fixed columns, n category columns and 3 trailing columns, so Count -
            ' 4 = n + 1 and this covers the category columns only. With no categories it runs zero
            ' times and columnas stays 2.
            For columnas = 2 To table1.Columns.Count - 4
                ' columnas - 2 maps the column back to its category because the columns were added
                ' in TblCategoriaRiesgo order. Reordering either one breaks the match. dr(0) is
                ' the factor id set above.
                histExpoARiesgosFactor = daoPlanAuditorias.ConsultarEstimacionImpactoFactorEnCategoria(CInt(dr(0)), dsCategorias.TblCategoriaRiesgo(columnas - 2).idCategoriaRiesgo, IdEmpresa, AnnoFiscal, IdSector, ModuloPlaneacion, IdEmpresaAuditora)
                Dim Texto As String = ""
                For Each dtHistRow As LogicaNegocio.DsHistoricoExpoARiesgosFactor.TblHistoricoExpoARiesgosFactorRow In histExpoARiesgosFactor.TblHistoricoExpoARiesgosFactor
                    ' Only the last returned row survives, and with no rows the cell stays empty.
                    ' Math.Round rounds halves to even, so 0.125 becomes 0.12.
                    Texto = CStr((Math.Round(dtHistRow.impactoExpoRiesgo, 2)))
                Next dtHistRow

                ' Writes the cell through the column object at the current index. Here columnas
                ' runs over the category columns only, 2 through n + 1.
                dr(table1.Columns(columnas)) = Texto
            Next columnas


            ' The category loop above leaves columnas one past its last value. For n categories
            ' that is n + 2, which equals Count - 3, the sum column. Each block below then
            ' advances columnas, so the three blocks fill sum, percentage and ranking in turn.
            ' Changing the loop bounds or the number of trailing columns breaks this chain.
            If columnas = table1.Columns.Count - 3 Then

                Dim Texto As String = ""
                ' The value comes from the service, not from adding this row's category cells.
                ' Nothing in this handler makes the two agree.
                Dim Impacto2 As Decimal = daoPlanAuditorias.ObtenerImpactoFactorPorExpoARiesgo(CInt(dr(0)), IdEmpresa, AnnoFiscal, IdEmpresaAuditora)
                ' The sum and the percentage are written unrounded, unlike the per-category cells,
                ' and CStr formats them with the current culture.
                Texto = CStr((Impacto2))
                dr(table1.Columns(columnas)) = Texto
                ' Advances so the percentage block's condition, Count - 2, holds next.
                columnas += 1
            End If
            If columnas = table1.Columns.Count - 2 Then
                Dim Texto As String = ""
                ' Percentage for the factor, keyed like the sum, without sector or category.
                Dim Ponderacion2 As Decimal = daoPlanAuditorias.ObtenerPonderacionFactorPorExpoARiesgo(CInt(dr(0)), IdEmpresa, AnnoFiscal, IdEmpresaAuditora)
                Texto = CStr((Ponderacion2))
                dr(table1.Columns(columnas)) = Texto
                ' Advances to Count - 1, the ranking column, which is the last column of table1.
                columnas += 1
            End If
            If columnas = table1.Columns.Count - 1 Then
                Dim Texto As String = ""
                ' One service call per factor row. With many factors, the handler's call count
                ' grows as factors × (categories + 3).
                Ranking = daoPlanAuditorias.ObtenerRankingFactorPorExpoARiesgo(CInt(dr(0)), IdEmpresa, AnnoFiscal, IdEmpresaAuditora)
                Texto = CStr(Ranking)
                ' Ranking is an Integer stored in a String column, so the DataTable converts it to
                ' text.
                dr(table1.Columns(columnas)) = Ranking
            End If

            ' Appends the finished row. Rows keep the factor query's order, and the report adds no
            ' sorting or grouping.
            table1.Rows.Add(dr)
        Next

        Dim reportProcessingReport As Telerik.Reporting.Processing.Report
        ' The data is set on the processing report passed as sender, not on this definition
        ' object.
        reportProcessingReport = CType(sender, Telerik.Reporting.Processing.Report)

        ' dtFinal is named "Table" to match the DataMember set next. Merge copies table1's columns
        ' and rows into it.
        dtFinal.Merge(table1)
        reportProcessingReport.DataMember = "Table"
        reportProcessingReport.DataSource = dtFinal

    End Sub


    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotal
    End Function


    ''' <summary>
    ''' Runs the same query the chart uses. Returns True only when it yields at least one factor
    ''' row, so a caller can skip an empty report.
    ''' </summary>
    Public Shared Function MostrarReporte(ByVal idEmpresa As Integer, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer)
        Dim daoHisFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
        Dim daoPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
        Dim histPonderacionFactoresDT As LogicaNegocio.DsHistoricoExpoARiesgosFactor = daoHisFactor.ConsultarPonderacionFactoresDescParaReporte(idEmpresa, annoFiscal, idEmpresaAuditora)
        Dim mostrar As Boolean
        ' An empty result returns False. A failing query is not caught here, so the exception
        ' reaches the caller instead. The method does not take IdSector, so True says nothing
        ' about the sector-filtered rows of the detail table.
        If histPonderacionFactoresDT.TblHistoricoExpoARiesgosFactor.Count > 0 Then
            mostrar = True
        Else
            mostrar = False
        End If

        Return mostrar
    End Function

    ''' <summary>
    ''' Joins FechaInicio and FechaFin of the first row with a hyphen, using their default string
    ''' form. It needs at least one row for the year.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim servPlaneacion As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servPlaneacion = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        ' Created directly rather than through the locator.
        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        ' Rows(0) is taken from whatever order the query returns. If several rows matched the
        ' year, only the first would supply the dates.
        Dim datos As DataSet = dao.ConsultarAnnoFiscal(AnnoFiscal)
        Return datos.Tables(0).Rows(0)("FechaInicio") & "-" & datos.Tables(0).Rows(0)("FechaFin")
    End Function

    ''' <summary>
    ''' Label for TextBox22. The expression appends a colon, and TextBox23's value sits to its
    ''' right.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    ''' <summary>
    ''' TextBox23 prints this fixed resource text, not the ModuloPlaneacion parameter's value.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function
    ''' <summary>
    ''' Label for TextBox1. TextBox2 beside it shows the period text built by PeriodoAnual.
    ''' </summary>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    ''' <summary>
    ''' Label for TextBox3. TextBox13 beside it prints NOW() formatted as dd/MM/yyyy, so the date is
    ''' taken when the header is rendered.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Appends the first row's nombreEmpresa to the licence label. It needs at least one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicioEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        ' LicenciaAdquirida takes no arguments. The footer text is the same whatever company, year
        ' or sector the report is run for.
        Dim datos As DataSet = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & datos.Tables(0).Rows(0)("nombreEmpresa")
    End Function

#Region "Component Designer generated code"

    ''' <summary>
    ''' Required method for telerik Reporting designer support - 
    ''' do not change
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteResultadosFactoresSegunExpoRiesgo))
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter5 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim chartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim chartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim chartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(5.5, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox4, Me.TextBox20, Me.TextBox21, Me.TextBox24, Me.TextBox18, Me.TextBox13, Me.TextBox3, Me.TextBox2, Me.TextBox1, Me.TextBox22, Me.TextBox23})
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        Me.PageHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Double
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.20000004768371582, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.941269874572754, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6999999284744263, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.BackgroundImage.ImageData = CType(resources.GetObject("TextBox5.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.TextBox5.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.8000000715255737, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.799999952316284, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.700000762939453, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox4.Style.Font.Italic = True
        Me.TextBox4.Style.Font.Name = "Verdana"
        Me.TextBox4.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox4.Value = "=ReporteResultadosFactoresExpoRiesgo()"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.800000190734863, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.1999993324279785, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Style.Font.Bold = True
        Me.TextBox20.Style.Font.Italic = True
        Me.TextBox20.Style.Font.Name = "Berlin Sans FB"
        Me.TextBox20.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(11.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox20.Value = "=NombreEmpresaAud() + "":"""
        '
        'TextBox21
        '
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.500000476837158, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.803221225738525, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(10.600000381469727, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Style.Font.Italic = True
        Me.TextBox21.Style.Font.Name = "Berlin Sans FB"
        Me.TextBox21.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(11.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox21.Value = "=NombreEmpresaAud(Parameters.IdEmpresa)"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.178835868835449, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.1931216716766357, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.879898071289062, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresaAuditora))"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.078306794166565, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.1931216716766357, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.178835868835449, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.907407283782959, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.399999618530273, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.078306794166565, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.907407283782959, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Style.Font.Bold = True
        Me.TextBox3.StyleName = "PageInfo"
        Me.TextBox3.Value = "=FechaReporte() + "":"""
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.48571491241455, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2936508655548096, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.273445129394531, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = False
        Me.TextBox2.StyleName = "PageInfo"
        Me.TextBox2.Value = "=PeriodoAnual(Cint(Parameters.AnnoFiscal))"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.199999809265137, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2936508655548096, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = True
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=FechaPlan() + "":"""
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.199999809265137, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5000000596046448, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.StyleName = "PageInfo"
        Me.TextBox22.Value = "=Modulo() + "":"""
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.48571491241455, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5000000596046448, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.273445129394531, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Style.Font.Bold = False
        Me.TextBox23.StyleName = "PageInfo"
        Me.TextBox23.Value = "=ModuloDato()"
        '
        'TextBox7
        '
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.773544788360596, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4735448658466339, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6999993920326233, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox10})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.10020019114017487, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.700000286102295, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.41999998688697815, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Value = "=Fields.idFactorRiesgo + "" "" + Fields.descripcionFactor"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.8000005483627319, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox19, Me.pageInfoTextBox})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19990144670009613, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.0, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.09553616493940353, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.743915557861328, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(8.804465293884277, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.Chart1, Me.txtTitulo, Me.TextBox6})
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        chartPaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = chartPaddings1
        Me.Chart1.BitmapResolution = 96.0!
        chartMarginsTitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        chartMarginsTitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        chartMarginsTitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        chartMarginsTitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = chartMarginsTitle1
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5000006556510925, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.RoundSize = 6
        corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Me.Chart1.PlotArea.Appearance.Corners = corners1
        chartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        chartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        chartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        chartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = chartMargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Solid
        Me.Chart1.PlotArea.Appearance.FillStyle.GammaCorrection = False
        Me.Chart1.PlotArea.Appearance.FillStyle.MainColor = System.Drawing.Color.White
        Me.Chart1.PlotArea.Appearance.Position.Auto = False
        Me.Chart1.PlotArea.Appearance.Position.X = 42.4!
        Me.Chart1.PlotArea.Appearance.Position.Y = 13.0!
        Me.Chart1.PlotArea.EmptySeriesMessage.Appearance.Visible = True
        Me.Chart1.PlotArea.EmptySeriesMessage.Visible = True
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.DimGray
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Border.Width = 2.0!
        corners2.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = corners2
        Me.Chart1.PlotArea.XAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.Black
        Me.Chart1.PlotArea.YAxis.Appearance.MinorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.Appearance.MinorTick.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.046889305114746, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.900000095367432, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.7592597007751465, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5000014901161194, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.900000095367432, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=PO()"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.484129428863525, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox6.Style.Font.Italic = True
        Me.TextBox6.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox6.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox6.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox6.Value = "=Factores()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6000002026557922, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox7})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        '
        'ReporteResultadosFactoresSegunExpoRiesgo
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportFooterSection1, Me.ReportHeaderSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Legal
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "IdEmpresaAuditora"
        reportParameter3.Name = "AnnoFiscal"
        reportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter4.Name = "IdSector"
        reportParameter4.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter5.Name = "ModuloPlaneacion"
        reportParameter5.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter3)
        Me.ReportParameters.Add(reportParameter4)
        Me.ReportParameters.Add(reportParameter5)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(20.0, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    ''' <summary>
    ''' Owns the logo, title and labels built by InitializeComponent. Their expressions call the
    ''' Shared functions above with Parameters.* values.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    ''' <summary>
    ''' Holds the designer's TextBox10 plus the txtCategoria boxes that the report's data handler
    ''' removes and re-adds on each call.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox

    ''' <summary>
    ''' The only designer item in the report header. It sits at the section origin, and its name
    ''' does not match the prefix the handler removes.
    ''' </summary>
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Shows id and description in one cell. The first dynamic column starts to its right, at the x
    ''' given by the shared position formula.
    ''' </summary>
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    ''' <summary>
    ''' Page label plus PageNumber, right-aligned in the page footer.
    ''' </summary>
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Declared WithEvents so that Handles Chart1.NeedDataSource binds the chart's data handler.
    ''' Without WithEvents, that Handles clause would not compile.
    ''' </summary>
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    ''' <summary>
    ''' Rotated 270 degrees beside the chart, showing the PO() text as a vertical axis caption.
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Receives the txtNombreCategoria labels at run time. Its designed height is set in
    ''' InitializeComponent.
    ''' </summary>
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    ''' <summary>
    ''' Calls NombreEmpresaActual with Cint(Parameters.IdEmpresaAuditora). The report fails if that
    ''' company lookup returns no rows.
    ''' </summary>
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Shows Licencia() in the page footer, so the licence lookup runs as each page footer is
    ''' rendered.
    ''' </summary>
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox

End Class
