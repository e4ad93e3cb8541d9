Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Drawing.Imaging
Imports Telerik.Reporting.Charting
Imports Com.Alvozo.LogicaNegocio.ComponentesNivelSeguridad
Imports Com.Alvozo.LogicaNegocio.TblFuentesDocumentos
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio


''' <summary>
''' This report shows a bar chart of the percentage obtained by each company for one company, sector
''' and fiscal year.
''' </summary>
Public Class ReporteGraficaNivelSegRequerido
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Draws a bar chart of the obtained percentage per company for one company, sector and fiscal
    ''' year, as an A4 Telerik report. InitializeComponent only lays out two rotated and centred
    ''' captions around the chart, and their text comes from the shared functions PO and Empresa
    ''' through report expressions. The caller creates the report and then sets IdEmpresa, IdSector
    ''' and AnnoFiscal. When the chart raises NeedDataSource, it passes these three values to the
    ''' planning-audit service obtained from LocalizadorServicios. It then turns the returned rows
    ''' into one coloured bar series.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox

    ''' <summary>
    ''' Backing fields for the three filter properties, which hold no check of their own; any
    ''' integer is stored and passed unchanged to the service query.
    ''' </summary>
    Private _annoFiscal As Integer
    Private _idEmpresa As Integer
    Private _idSector As Integer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaNivelSegRequerido))
        Dim chartMarginsTitle2 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim chartMargins2 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim ChartPaddings2 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(7.56772518157959R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.Chart1, Me.TextBox1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.09999997168779373R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.900000095367432R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=PO()"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        ChartPaddings2.Bottom = CType(resources.GetObject("ChartPaddings2.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = ChartPaddings2
        Me.Chart1.BitmapResolution = 96.0!
        chartMarginsTitle2.Bottom = CType(resources.GetObject("ChartMarginsTitle2.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        chartMarginsTitle2.Left = CType(resources.GetObject("ChartMarginsTitle2.Left"), Telerik.Reporting.Charting.Styles.Unit)
        chartMarginsTitle2.Right = CType(resources.GetObject("ChartMarginsTitle2.Right"), Telerik.Reporting.Charting.Styles.Unit)
        chartMarginsTitle2.Top = CType(resources.GetObject("ChartMarginsTitle2.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = chartMarginsTitle2
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7999999523162842R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.RoundSize = 6
        corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Me.Chart1.PlotArea.Appearance.Corners = corners1
        chartMargins2.Bottom = CType(resources.GetObject("ChartMargins2.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        chartMargins2.Left = CType(resources.GetObject("ChartMargins2.Left"), Telerik.Reporting.Charting.Styles.Unit)
        chartMargins2.Right = CType(resources.GetObject("ChartMargins2.Right"), Telerik.Reporting.Charting.Styles.Unit)
        chartMargins2.Top = CType(resources.GetObject("ChartMargins2.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = chartMargins2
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
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.046889305114746R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.900000095367432R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7999999523162842R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.967925548553467R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox1.Value = "=Empresa()"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'ReporteGraficaNivelSegRequerido
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Style.BackgroundColor = System.Drawing.Color.White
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

    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            _idSector = value
        End Set
    End Property

    ''' <summary>
    ''' Only builds the layout; no data is read here, which is why the filter properties can still
    ''' be assigned after construction and before rendering.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This is called by the text box expression "=PO()". It must stay Public Shared to be
    ''' reachable from the expression.
    ''' </summary>
    Public Shared Function PO() As String
        Return My.Resources.Idioma.PorcentajeO
    End Function
    ''' <summary>
    ''' This is called by the text box expression "=Empresa()".
    ''' </summary>
    Public Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresas
    End Function

    ''' <summary>
    ''' Builds the single bar series when the chart requests data.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As EventArgs) Handles Chart1.NeedDataSource
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Me.Chart1.Legend.Visible = False
        ' Clearing old series and axis labels first means that, if the chart asks for data again,
        ' the bars are rebuilt rather than appended to those of an earlier pass.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Items.Clear()

        Dim Series As New ChartSeries()
        Series.Name = ""
        Series.Type = CType(1, ChartSeriesType)
        Series.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        Series.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        Series.Appearance.LabelAppearance.Position.AlignedPosition = 32
        Series.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        Series.Appearance.LabelAppearance.LabelLocation = CType(0, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)

        Dim dsHistorico As DsHistoricoNivelSeguridad

        ' The located service is cast to IaudPlaneacionAuditoria; if the locator returns an object
        ' not implementing that interface, CType throws InvalidCastException before any data is
        ' read.
        Dim servicioHistoricoNivelSeguridad As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        ' Reads IdEmpresa, IdSector and AnnoFiscal. They must be set before the chart renders, or
        ' they stay at 0.
        dsHistorico = servicioHistoricoNivelSeguridad.ReporteResultadosPriorizacionNivelSeguridadRequerido(IdEmpresa, IdSector, AnnoFiscal)

        ' One bar and one axis label are added per row, in the same order, so bar i lines up with
        ' label i. With no rows, both stay empty.
        For Each hns As DsHistoricoNivelSeguridad.TblHistoricoNivelSeguridadRow In dsHistorico.TblHistoricoNivelSeguridad
            ' Each bar's height is the row's porcentajeObtenido as a Double, and its axis label is
            ' the numeric company id turned to text, not a company name.
            Series.AddItem(Convert.ToDouble(hns.porcentajeObtenido))
            Me.Chart1.PlotArea.XAxis.AddItem(CStr(hns.idEmpresa))
        Next

        'Agregar colores  a la grafica 
        Dim cont As Integer = 0
        Dim colores As Color() = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim colores2 As Color() = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        For Each row As ChartSeriesItem In Series.Items
            ' The two colour arrays hold 9 entries each, so indexes run 0 to 8 and the tenth bar
            ' reuses the first bar's colours. Both arrays must keep the same length as this limit,
            ' or the loop will index past the end.
            If (cont > 8) Then
                cont = 0
            End If
            ' Colours are assigned per item from the two arrays at the same index, so each bar
            ' gets a matched pair; for example the third bar (cont = 2) gets LightBlue as main and
            ' DodgerBlue as second colour.
            row.Appearance.FillStyle.MainColor = colores(cont)
            row.Appearance.FillStyle.SecondColor = colores2(cont)
            cont = cont + 1
        Next

        'XAxis
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        ' Label placement is set by hand: automatic positioning is switched off and labels sit at
        ' a fixed Y offset of 5 with no rotation, so long ids are not turned to fit.
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.TRUE
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is attached only after every item and colour is set, as the last step of the
        ' handler, so the chart receives it complete.
        Me.Chart1.Series.Add(Series)


    End Sub
End Class
