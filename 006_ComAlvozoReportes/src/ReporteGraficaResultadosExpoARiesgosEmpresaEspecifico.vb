Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Public Class ReporteGraficaResultadosExpoARiesgosEmpresaEspecifico
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent registers the four integer report parameters. The property setters below
    ''' look those parameters up by name, so they only work once it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _annoFiscal As Integer
    ''' <summary>
    ''' Each setter writes the report parameter first and the backing field second. The getter
    ''' returns the field, so a parameter value changed elsewhere is not seen here.
    ''' </summary>
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The parameter name must match the one registered in InitializeComponent.
            InicializarAnnoFiscal(value)
            ' If the parameter write throws, this line is skipped and the field keeps its previous
            ' value.
            _annoFiscal = value
        End Set
    End Property

    ''' <summary>
    ''' Calling this directly changes only the report parameter. The chart query reads the
    ''' AnnoFiscal property, so it would still filter by the old year.
    ''' </summary>
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Same pattern as AnnoFiscal. The chart query uses this value as the company filter.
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
    ''' Updates only the parameter. IdEmpresa, which NeedDataSource passes to the query, is left
    ''' unchanged.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _idCategoriaRiesgo As Integer
    ''' <summary>
    ''' Same write-parameter-then-field order as the other filter properties.
    ''' </summary>
    Public Property IdCategoriaRiesgo() As Integer
        Get
            Return _idCategoriaRiesgo
        End Get
        Set(ByVal value As Integer)
            InicializarCategoriaRiesgo(value)
            _idCategoriaRiesgo = value
        End Set
    End Property

    ''' <summary>
    ''' Updates only the parameter. The chart query keeps using the IdCategoriaRiesgo property.
    ''' </summary>
    Protected Sub InicializarCategoriaRiesgo(ByVal IdCategoriaRiesgo As Integer)
        ReportParameters("IdCategoriaRiesgo").Value = IdCategoriaRiesgo
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _idSector As Integer
    ''' <summary>
    ''' Same pattern. The sector id is the third argument of the chart query.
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
    ''' Updates only the parameter. The property field passed to the query is left unchanged.
    ''' </summary>
    Protected Sub InicializarSector(ByVal IdSector As Integer)
        ReportParameters("IdSector").Value = IdSector
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function Ponderacion() As String
        ' txtTitulo evaluates "=Ponderacion()", so this function's name must stay in step with
        ' that expression.
        Return My.Resources.Idioma.ExpoRiesgoGraf
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function NombreEmpresa() As String
        ' Returns a localized label from the shared language resources, the same as the other
        ' parameterless shared functions here.
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        ' The planning service is obtained by key from the service locator rather than created
        ' directly.
        Dim daoplaneacion As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        daoplaneacion = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim tipoAuditoria As LogicaNegocio.DsTiposAuditoria
        ' The id is passed unchanged to the service. The result is a typed dataset whose
        ' TipoAuditoria table holds the matching rows.
        tipoAuditoria = daoplaneacion.ConsultarTiposAuditoria(IdTipoAuditoria)
        ' Only the first row is read. An id with no matching row fails here instead of returning
        ' an empty name.
        Return tipoAuditoria.TipoAuditoria(0).NombreAuditoria
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function NombreTipoAuditoria() As String
        ' This parameterless overload ignores any audit type and returns the fixed localized
        ' label.
        Return My.Resources.Idioma.Factor
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function ReportePrioParaPlan() As String
        ' Localized report caption taken from the resources. Nothing is queried.
        Return My.Resources.Idioma.ReporteExpoRiesgosCategoria
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function Id() As String
        ' Localized column caption.
        Return My.Resources.Idioma.Id
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function Impacto() As String
        ' Localized caption for the impact value.
        Return My.Resources.Idioma.ImpactoExpoRiesgo
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function Empresa() As String
        ' TextBox10 evaluates "=Empresa()", so renaming this function breaks the caption under the
        ' chart.
        Return My.Resources.Idioma.Empresa
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function ResultadoTotal() As String
        ' Localized caption for the total result.
        Return My.Resources.Idioma.ResultadoTotal
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function Ranking() As String
        ' Despite its name, returns the priority label from the resources.
        Return My.Resources.Idioma.Prioridad
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared Function NombreAplicacion(ByVal IdTrabajoAuditoria As Integer)
        ' Unlike NombreTipoAuditoria, this creates the data access object directly, one per call.
        Dim objTrabajosAuditoria As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria
        Dim dsTrabajosAuditoria As LogicaNegocio.DsTrabajosAuditoria
        dsTrabajosAuditoria = objTrabajosAuditoria.ConsultartrabajosporIdTrabajo(IdTrabajoAuditoria)
        ' Only the first row is read, so the id must match an existing audit job.
        Return dsTrabajosAuditoria.TblTrabajosAuditoria(0).NombreTrabajoAuditoria
    End Function
    ''' <summary>
    ''' Runs each time the chart needs data. Series and axis items are cleared first so designer
    ''' items or an earlier run do not add duplicate bars.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' Legend settings are made on every data request, though the legend is hidden on the next
        ' line.
        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        ' A single unnamed series is drawn, so a legend would add no information.
        Chart1.Legend.Visible = False

        'Creating a new instance of ChartSeries
        Dim series1 As New Telerik.Reporting.Charting.ChartSeries()
        'Clearing the any existing series object set in the Chart through the Designer.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        ' An empty series name keeps the series from adding a visible title.
        series1.Name = ""

        'Setting the ChartSeriesType of the series to bar.
        series1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        'Adding a items at run-time to the series.
        series1.Appearance.FillStyle.MainColor = Color.LightBlue
        ' These series-wide colors are a default. The loop further down gives each bar its own
        ' color pair.
        series1.Appearance.FillStyle.SecondColor = Color.Blue
        series1.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        series1.Appearance.TextAppearance.TextProperties.Color = Color.Black
        series1.Appearance.LabelAppearance.LabelLocation = CType(1, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)


        ' A new data access object is created on every data request. No state is carried between
        ' renders.
        Dim historicos As AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor
        historicos = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor

        ' The filters come from the properties, not from ReportParameters, so the properties must
        ' be set before the chart asks for data.
        Dim resultado = historicos.ConsultarPriorizacionporCategoriaExternas(IdCategoriaRiesgo, IdEmpresa, IdSector, AnnoFiscal)

        ' When the query returns no rows, no bars are added and the designer's empty-series
        ' message is shown instead.
        For Each fila As DataRow In resultado.Tables(0).Rows

            ' Totals are rounded to two decimals before plotting, e.g. 1234.5678 is drawn as
            ' 1234.57.
            series1.AddItem(Convert.ToDouble(Math.Round(fila.Item("total"), 2)))

            ' The axis label is added in the same pass as its bar, so label i always belongs to
            ' bar i. It shows the audited company's id, not its name.
            Chart1.PlotArea.XAxis.AddItem(fila.Item("idEmpresaAuditada"))
        Next

        ' Index into the two color arrays below. It advances once per bar.
        Dim x = 0
        ' colors1 and colors2 are parallel: entry i of each forms the main and second fill color
        ' of the same bar, so both arrays must keep the same length and order.
        Dim colors1() As Color = New Color() {Color.DarkCyan, Color.Blue, Color.Purple, Color.DarkRed, Color.Khaki, Color.DodgerBlue, Color.DarkMagenta, Color.MediumVioletRed, Color.SeaGreen}
        ' Nine entries, the same as colors1. The wrap limit in the loop below depends on that
        ' count.
        Dim colors2() As Color = New Color() {Color.MediumAquamarine, Color.LightBlue, Color.MediumPurple, Color.Red, Color.FloralWhite, Color.DeepSkyBlue, Color.Orchid, Color.MediumOrchid, Color.LightSeaGreen}

        ' Items are visited in the order they were added, which is the order of the query rows.
        ' Bar colors therefore follow row order, not company id.
        For Each itm As Telerik.Reporting.Charting.ChartSeriesItem In series1.Items
            ' Both color arrays hold 9 entries (indexes 0 to 8), so the index wraps after 8. With
            ' 12 bars, bars 10 to 12 reuse the first three color pairs. If either array changes
            ' length, this limit must change with it.
            If x > 8 Then
                x = 0
            End If
            itm.Appearance.FillStyle.MainColor = colors1(x)
            itm.Appearance.FillStyle.SecondColor = colors2(x)
            x = x + 1
        Next


        ' Automatic scaling is off so the axis shows only the items added in the loop above.
        Chart1.PlotArea.XAxis.AutoScale = False
        ' Automatic label placement is turned off so that the fixed Y offset below takes effect.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' Fixed vertical offset for the company-id labels under each bar.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        ' A zero angle keeps the labels horizontal. Long labels may overlap when there are many
        ' bars.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0

        Chart1.PlotArea.XAxis.AutoScale = False

        Chart1.PlotArea.XAxis.Visible = CType(1, Telerik.Reporting.Charting.Styles.ChartAxisVisibility)
        ' Axis label text is black, to match the item label text set on the series.
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        'Adding the series to the chart's series collection.
        Chart1.Series.Add(series1)
    End Sub

    ''' <summary>
    ''' Required method for telerik Reporting designer support - 
    ''' do not change using code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaResultadosExpoARiesgosEmpresaEspecifico))
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(8.667724609375, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.Chart1, Me.txtTitulo, Me.TextBox10})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        ChartPaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = ChartPaddings1
        Me.Chart1.BitmapResolution = 96.0!
        ChartMarginsTitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = ChartMarginsTitle1
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8201058506965637, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Straight
        corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Straight
        corners1.RoundSize = 6
        corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Straight
        corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Straight
        Me.Chart1.PlotArea.Appearance.Corners = corners1
        ChartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = ChartMargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Solid
        Me.Chart1.PlotArea.Appearance.FillStyle.GammaCorrection = False
        Me.Chart1.PlotArea.Appearance.FillStyle.MainColor = System.Drawing.Color.White
        Me.Chart1.PlotArea.Appearance.Position.Auto = False
        Me.Chart1.PlotArea.Appearance.Position.X = 42.4!
        Me.Chart1.PlotArea.Appearance.Position.Y = 14.7!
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
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.046889305114746, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.09999997168779373, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = CType(0, Telerik.Reporting.Drawing.VerticalAlign)
        Me.txtTitulo.Value = "=Ponderacion()"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8201058506965637, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.967724800109863, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox10.Style.Font.Italic = True
        Me.TextBox10.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox10.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox10.Style.VerticalAlign = CType(0, Telerik.Reporting.Drawing.VerticalAlign)
        Me.TextBox10.Value = "=Empresa()"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'ReporteGraficaResultadosExpoARiesgosEmpresaEspecifico
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        reportParameter4.Name = "IdEmpresa"
        reportParameter4.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter1.Name = "IdSector"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "AnnoFiscal"
        reportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter3.Name = "IdCategoriaRiesgo"
        reportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportParameter4)
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' The header and footer are about 0.13 cm high, so nearly all content sits in DetailSection1.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on Chart1_NeedDataSource attaches that
    ''' handler to this chart.
    ''' </summary>
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    ''' <summary>
    ''' Rotated 270 degrees and placed left of the chart as a vertical axis caption. Its text comes
    ''' from Ponderacion().
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Placed just below the chart at the same left offset and about the same width. Its text comes
    ''' from Empresa().
    ''' </summary>
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
End Class
