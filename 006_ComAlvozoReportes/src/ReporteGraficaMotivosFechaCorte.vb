Imports Telerik.Reporting.Charting.Styles
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System
''' <summary>
''' Bar chart of each non-compliance reason's share of all occurrences for one study up to a cutoff;
''' IdEtapa, IdEstudio and IdFechaCorte must be set before the chart renders.
''' </summary>
Public Class ReporteGraficaMotivosFechaCorte
    Inherits Telerik.Reporting.Report
    Private _idEmpresa As System.Int32
    Private _idEstudio As System.Int32
    ''' <summary>
    ''' Of the three values passed to the chart query, only this one has no matching report
    ''' parameter, so it reaches the query solely through this field.
    ''' </summary>
    Private _idEtapa As System.String
    Private _idFechaCorte As System.Int32

    'NOTE: The following procedure is required by Telerik Reporting Designer 
    'It can be modified using Telerik Reporting Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim ChartPaddings1 As New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaMotivosFechaCorte))
        Dim ChartMarginsTitle1 As New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim Corners1 As New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartMargins1 As New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim Corners2 As New Telerik.Reporting.Charting.Styles.Corners()
        Dim reportParameter1 As New Telerik.Reporting.ReportParameter()
        Dim reportParameter2 As New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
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
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.Chart1, Me.txtTitulo, Me.TextBox1})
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
        Corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Straight
        Corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Straight
        Corners1.RoundSize = 6
        Corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Straight
        Corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Straight
        Me.Chart1.PlotArea.Appearance.Corners = Corners1
        ChartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = ChartMargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Gradient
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
        Corners2.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = Corners2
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
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10582010447978973, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=Porcentaje()"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.820106029510498, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.147289276123047, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox1.Value = "=Motivos()"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'ReporteGraficaMotivosFechaCorte
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        reportParameter1.Name = "IdEstudio"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "IdFechaCorte"
        reportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter2)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' The designer creates these items in InitializeComponent; txtTitulo and TextBox1 get their
    ''' text from expressions that call the shared Porcentaje and Motivos functions by name.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox

#Region "Propiedades"

    Public Property IdEmpresa() As System.Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As System.Int32)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this writes the value to the "IdEstudio" report parameter first and then to the
    ''' field, so both hold the same number; the chart query reads the field.
    ''' </summary>
    Public Property IdEstudio() As System.Int32
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As System.Int32)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The parameter name must match the one registered in InitializeComponent.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Plain storage with no report parameter behind it; whatever is set here, Nothing included, is
    ''' passed unchanged to the query when the chart renders.
    ''' </summary>
    Public Property IdEtapa() As System.String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As System.String)
            _idEtapa = value
        End Set
    End Property

    ''' <summary>
    ''' Works like IdEstudio: the setter copies the value into the "IdFechaCorte" report parameter
    ''' before storing it in the field that the query reads.
    ''' </summary>
    Public Property IdFechaCorte() As System.Int32
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As System.Int32)
            InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property

    ''' <summary>
    ''' The parameter name must match the second parameter registered in InitializeComponent.
    ''' </summary>
    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub

#End Region

    ''' <summary>
    ''' InitializeComponent registers both report parameters, so it has to run before any IdEstudio
    ''' or IdFechaCorte setter looks them up by name; the constructor ensures that order.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Called by name from the txtTitulo expression "=Porcentaje()"; renaming it breaks that text
    ''' box.
    ''' </summary>
    Public Shared Function Porcentaje() As String
        ' The text is read through the Idioma resource class, so it follows that class's culture
        ' lookup.
        Return My.Resources.Idioma.PorcentajeSeguimientoMotivos
    End Function

    ''' <summary>
    ''' Called by name from the TextBox1 expression "=Motivos()".
    ''' </summary>
    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.MotivosIncumplimiento
    End Function

    ''' <summary>
    ''' Runs when the chart asks for data: it queries the occurrence counts, turns each count into a
    ''' percentage of the total, then adds one coloured bar per row.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The legend is positioned but hidden, since the chart holds a single unnamed series.
        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        Chart1.Legend.Visible = False

        Dim chartSeries As New Telerik.Reporting.Charting.ChartSeries
        ' Series and axis items are cleared so a repeat run of this event starts empty instead of
        ' adding to earlier bars.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        chartSeries.Name = ""
        chartSeries.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        chartSeries.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        chartSeries.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        chartSeries.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Center
        chartSeries.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        chartSeries.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Center

        ' contador indexes both colour arrays in the loop below.
        Dim contador As Integer
        Dim dao As New audDaoMotivosIncumplimientoSeguimiento
        ' The query reads the fields behind the properties, not the report parameters.
        Dim ds As DataSet = dao.ConsultarCantidadMotivosSeguimiento(IdEtapa, IdEstudio, IdFechaCorte)
        ' When the table has no rows, Compute returns DBNull and the total stays 0. The loops that
        ' follow then run zero times and the chart gets an empty series.
        Dim sumnumeroveces As Integer
        sumnumeroveces = 0
        ' The total is taken over every row first, because each row's share below divides by it.
        Dim sumaVeces As Object = ds.Tables(0).Compute("sum(numeroveces)", "")
        ' The sum is converted through its text form; for example, counts 3, 2 and 2 give 7.
        If Not IsDBNull(sumaVeces) Then sumnumeroveces += CInt(sumaVeces.ToString)
        ' Each row's porcentaje column is overwritten in place, and the bar loop below reads these
        ' rewritten whole-number values.
        For Each rows As DataRow In ds.Tables(0).Rows
            ' Rounds to two decimals and then CInt rounds to a whole percentage, e.g. 3 of 7 gives
            ' 42.857, then "42.86", then 43, so the shares need not add up to 100.
            rows("porcentaje") = CInt(Format(rows("numeroveces") * 100 / sumnumeroveces, "#,##0.00"))
        Next
        ' Each row adds one bar and one axis label in the same order, so bar i is labelled with
        ' row i's idMotivo.
        For Each row As DataRow In ds.Tables(0).Rows
            ' The bar height is the whole-number percentage, so in the 3-of-7 example the bar
            ' stands at 43.
            chartSeries.AddItem(row("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(row("idMotivo"))
        Next
        ' The counter restarts at 0 so the first bar gets the first colour pair.
        contador = 0
        Dim colors1() As System.Drawing.Color = { _
            System.Drawing.Color.PaleGreen, _
            System.Drawing.Color.LightYellow, _
            System.Drawing.Color.LightBlue, _
            System.Drawing.Color.OrangeRed, _
            System.Drawing.Color.Plum, _
            System.Drawing.Color.Lavender, _
            System.Drawing.Color.Beige, _
            System.Drawing.Color.GhostWhite, _
            System.Drawing.Color.SeaGreen}
        Dim colors2() As System.Drawing.Color = { _
            System.Drawing.Color.MediumSeaGreen, _
            System.Drawing.Color.Yellow, _
            System.Drawing.Color.DodgerBlue, _
            System.Drawing.Color.Orange, _
            System.Drawing.Color.Orchid, _
            System.Drawing.Color.Gray, _
            System.Drawing.Color.Khaki, _
            System.Drawing.Color.CadetBlue, _
            System.Drawing.Color.LightSeaGreen}
        ' Colours repeat every nine bars, so the tenth bar reuses the first pair; both arrays must
        ' keep nine entries to match the reset at 8.
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In chartSeries.Items
            If contador > 8 Then
                contador = 0
            End If
            ' Per-item colours replace the series-level LightBlue and Blue fill set earlier, so
            ' each bar shows its own pair.
            item.Appearance.FillStyle.MainColor = colors1(contador)
            item.Appearance.FillStyle.SecondColor = colors2(contador)
            contador += 1
        Next
        ' Autoscale stays off so the axis shows the idMotivo labels added above.
        Chart1.PlotArea.XAxis.AutoScale = False
        ' The labels are placed by hand 5 units down with no rotation, because automatic
        ' positioning is turned off.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is added only after every item is coloured; since Series was cleared at the
        ' start, the chart ends up holding just this one series.
        Chart1.Series.Add(chartSeries)
    End Sub
End Class
