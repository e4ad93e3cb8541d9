Imports Com.Alvozo.LogicaNegocio
''' <summary>
''' Telerik report whose detail section holds one bar chart and two caption text boxes. The text
''' boxes get their text from the expressions "=Peso()" and "=Factores()". The chart gets its data
''' only at render time, through Chart1_NeedDataSource, which reads the three properties below.
''' </summary>
Public Class ReporteGraficaResultadosCuestionarioNivSeg
    Inherits Telerik.Reporting.Report
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    ''' <summary>
    ''' These backing fields start at 0. A property never set passes 0 to the service queries in
    ''' Chart1_NeedDataSource.
    ''' </summary>
    Private _annoFiscal As Integer
    Private _idEmpresa As Integer
    Private _idEmpresaAuditora As Integer

    Private Sub InitializeComponent()
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaResultadosCuestionarioNivSeg))
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim Corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim Corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.Chart1 = New Telerik.Reporting.Chart()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(9.267724990844727R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.txtTitulo, Me.Chart1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7936508059501648R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.597884178161621R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox1.Value = "=Factores()"
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.05291005223989487R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5291005373001099R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=Peso()"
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
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7936508059501648R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5291005373001099R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        Corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Cut
        Corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Cut
        Corners1.RoundSize = 6
        Corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Cut
        Corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Cut
        Me.Chart1.PlotArea.Appearance.Corners = Corners1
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
        Corners2.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = Corners2
        Me.Chart1.PlotArea.XAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.Black
        Me.Chart1.PlotArea.YAxis.Appearance.MinorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.Appearance.MinorTick.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.046889305114746R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'ReporteGraficaResultadosCuestionarioNivSeg
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(14.899999618530273R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdEmpresaAuditora() As Integer
        Get
            Return _idEmpresaAuditora
        End Get
        Set(ByVal value As Integer)
            _idEmpresaAuditora = value
        End Set
    End Property

    ''' <summary>
    ''' This is Shared so the txtTitulo expression "=Peso()" can call it. The caption comes from the
    ''' localized resources.
    ''' </summary>
    Public Shared Function Peso() As String
        Return My.Resources.Idioma.Peso
    End Function

    ''' <summary>
    ''' Supplies TextBox1's expression "=Factores()". That text box sits below the chart, across its
    ''' full width, so this text serves as the caption under the horizontal axis.
    ''' </summary>
    Public Shared Function Factores() As String
        Return My.Resources.Idioma.Factor
    End Function


    ''' <summary>
    ''' The constructor only builds the layout. AnnoFiscal, IdEmpresa and IdEmpresaAuditora are
    ''' assigned afterwards by the caller, before rendering triggers NeedDataSource.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the report designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This builds the bar chart when the chart asks for data. IdEmpresa, AnnoFiscal and
    ''' IdEmpresaAuditora must be set before the report is rendered.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As EventArgs) Handles Chart1.NeedDataSource
        ' The legend is aligned left and then hidden. The alignment matters only if Visible is set
        ' back to True.
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Left
        Me.Chart1.Legend.Visible = False
        Dim Colores1, Colores2 As System.Drawing.Color()
        ' A new series is built on every call and attached to Chart1 only at the end, after its
        ' items and colours are complete.
        Dim series1 As New Telerik.Reporting.Charting.ChartSeries()
        ' Series and axis items are cleared so each call rebuilds the chart from scratch instead
        ' of adding to bars and labels from an earlier call.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        series1.Name = ""
        series1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        ' These series-wide colours are overridden bar by bar in the palette loop below. They
        ' apply only to items that loop does not reach.
        series1.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        series1.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        series1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomRight
        series1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' Value labels are drawn inside each bar, aligned to its bottom-right.
        series1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim dsResultados As DsFactorRiesgoEntidadAuditada
        ' Both services are obtained by key from LocalizadorServicios on every call. Nothing is
        ' cached between renders.
        Dim ServicioPlaneacionAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        'Inicializar el Servicio
        ServicioPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ServicioConfiguracionEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        ServicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim dsTemp As DsEmpresa

        ' The company dataset is loaded first because the results query needs the company's sector
        ' id from it.
        dsTemp = ServicioConfiguracionEmpresa.CargarEmpresa(Me.IdEmpresa)

        ' IdEmpresa must match a company row. The sector is read from its first row, and an empty
        ' TblEmpresa throws here.
        dsResultados = ServicioPlaneacionAuditoria.ConsultarResultadosCuestionarioFactoresPorNivSeg(Me.IdEmpresa, dsTemp.TblEmpresa(0).idSector, Me.AnnoFiscal, Me.IdEmpresaAuditora)

        ' Each bar and its axis label are added together, so bar n lines up with the factor id in
        ' row n. Only the first table of the result is read.
        For Each dr As System.Data.DataRow In dsResultados.Tables(0).Rows
            series1.AddItem(dr("pesoObtenidoFactor"))
            Me.Chart1.PlotArea.XAxis.AddItem(dr("idFactorRiesgo"))

        Next
        ' i walks the two palettes in step with the bars. It is reset rather than taken modulo,
        ' which gives the same cycle.
        Dim i As Integer = 0
        ' Color(8) gives an upper bound of 8, so each array has 9 entries. Both arrays must keep
        ' the same length, because one index reads both.
        Colores1 = New System.Drawing.Color(8) {System.Drawing.Color.PaleGreen, System.Drawing.Color.LightYellow, System.Drawing.Color.LightBlue, System.Drawing.Color.OrangeRed, System.Drawing.Color.Plum, System.Drawing.Color.Lavender, System.Drawing.Color.Beige, System.Drawing.Color.GhostWhite, System.Drawing.Color.SeaGreen}
        Colores2 = New System.Drawing.Color(8) {System.Drawing.Color.MediumSeaGreen, System.Drawing.Color.Yellow, System.Drawing.Color.DodgerBlue, System.Drawing.Color.Orange, System.Drawing.Color.Orchid, System.Drawing.Color.Gray, System.Drawing.Color.Khaki, System.Drawing.Color.CadetBlue, System.Drawing.Color.LightSeaGreen}
        For Each SerieItem As Telerik.Reporting.Charting.ChartSeriesItem In series1.Items
            ' The palettes hold 9 colours (indices 0 to 8), so bars wrap around. For example, the
            ' 10th bar (i = 9) resets to index 0 and gets PaleGreen and MediumSeaGreen, like the
            ' first bar.
            If (i > 8) Then
                i = 0
            End If
            ' The main and second colours come from the same index. For example, the third bar (i
            ' = 2) gets LightBlue with DodgerBlue.
            SerieItem.Appearance.FillStyle.MainColor = Colores1(i)
            SerieItem.Appearance.FillStyle.SecondColor = Colores2(i)
            i = i + 1
        Next

        ' AutoScale is off so the axis shows the factor ids added above rather than generated
        ' values.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' With automatic positioning off, this fixed Y offset places the factor-id labels, and
        ' RotationAngle 0 keeps them horizontal.
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is added last, so the chart never sees a half-built series. When the query
        ' returns no rows, the series is added with no items.
        Me.Chart1.Series.Add(series1)
    End Sub

End Class
