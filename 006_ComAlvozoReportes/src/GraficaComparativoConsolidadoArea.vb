' Builds a Telerik report that draws two bars for each area, comparing residual-risk values
' returned by audDaoInformeAuditoria.ComparativoRiesgoResidual. The calling screen sets IdEmpresa,
' IdEstudio and IdEtapa. Each setter copies its value into the report parameter of the same name,
' which InitializeComponent registers. When the chart needs data, Chart1_NeedDataSource reads the
' company and study back from the processing report's parameters and fetches a DataSet. It turns
' each row of the first table into one bar per series plus one X-axis label, and colours each bar
' from a colour word in that row. Two shared functions supply localized text that designer
' expressions call by name.
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Clase que muestra grafica comparativa de riesgo residual, agrupado por área, permite inicializar la gráfica desde la pantalla que invoca al reporte
''' </summary>
''' <remarks></remarks>
Public Class GraficaComparativoConsolidadoArea
    Inherits Telerik.Reporting.Report


#Region "Atributos"

    ''' <summary>
    ''' Identificador de la empresa
    ''' </summary>
    ''' <remarks></remarks>
    Private _idEmpresa As Integer

    ''' <summary>
    ''' Identificador del estudio
    ''' </summary>
    ''' <remarks></remarks>
    Private _idEstudio As Integer

    ''' <summary>
    ''' Identificador de la etapa
    ''' </summary>
    ''' <remarks></remarks>
    Private _idEtapa As String

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Identificador de la empresa
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is written before the field, so the rendered report sees the same
            ' company the property returns; the name "IdEmpresa" must match the parameter added in
            ' InitializeComponent.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del estudio
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            ' Same pattern as IdEmpresa: the report parameter "IdEstudio" is what
            ' Chart1_NeedDataSource later reads, not this field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador de la etapa
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdEtapa As String
        Get
            Return _idEtapa
        End Get
        Set(value As String)
            ' Stores the stage in the "IdEtapa" string parameter before keeping it in the field.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' InitializeComponent registers the three report parameters that the property setters
        ' write to, so it must run before any setter is used.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Indica el titulo del label de la gráfica
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RRvsRR() As String
        ' Called by the expression "=RRvsRR()" on TextBox1, so it must stay Public Shared and keep
        ' this name for the report expression engine to find it.
        Return My.Resources.Idioma.RRVSRR
    End Function

    ''' <summary>
    ''' Indica el titulo de texto del reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NivelRiesgo() As String
        ' Bound to txtTitulo through "=NivelRiesgo()"; that text box is drawn rotated 270 degrees
        ' beside the chart as a vertical title.
        Return My.Resources.Idioma.Riesgo
    End Function

    ''' <summary>
    ''' Inicializa los valores del reporte utilizando un empresa 
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Inicializa los valores del reporte utilizando un estudio
    ''' </summary>
    ''' <param name="IdEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Inicializa los valores de la gráfica
    ''' </summary>
    ''' <param name="IdEtapa"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEtapa(IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Inicializa los valores de la grafica
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Chart1_NeedDataSource(sender As Object, e As EventArgs) Handles Chart1.NeedDataSource

        ' Series and axis items are cleared first so each data request rebuilds the chart from
        ' scratch instead of appending to bars from an earlier rendering.
        Chart1.Legend.Visible = False
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Items.Clear()

        ' Indexes 0 to 3 hold red, yellow, green and orange, matching the order of the colour
        ' words tested in the loop; both arrays are equal, so main and second fill colours always
        ' match.
        Dim colores1() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        Dim colores2() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}

        ' The sender is the processing-time chart, whose report carries the parameter values
        ' actually supplied for this run rather than the designer defaults.
        Dim refreshingReportingElement As Telerik.Reporting.Processing.Chart = DirectCast(sender, Telerik.Reporting.Processing.Chart)
        Dim refreshingReport As Telerik.Reporting.Processing.Report = refreshingReportingElement.Report
        Dim datos As audEtapaSiete.audDaoInformeAuditoria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim IdEmpresa As String = refreshingReport.Parameters("IdEmpresa").ToString
        Dim IdEstudio As String = refreshingReport.Parameters("IdEstudio").ToString

        'riesgo residual del área
        Dim SeriesFrecuenciaSeveridad As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries
        SeriesFrecuenciaSeveridad.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        'Clasificacion final
        Dim SeriesClasificacion As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries
        SeriesClasificacion.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        ' Only the first table of the returned DataSet is read; each row must provide
        ' colorProRR_AC, colorProRR, proRR_AC, valorProRR and idArea.
        Dim datreader = datos.ComparativoRiesgoResidual(IdEmpresa, IdEstudio, "")

        'repetir la siguiente operacion por cada una de las áreas

        'crear objetos de tipo ChartSeriesItem que serán agregados cada uno a 2 chart series
        For Each row As System.Data.DataRow In datreader.Tables(0).Rows
            ' Every row adds exactly one item to each series and one X-axis label, so the i-th
            ' bars of both series and the i-th label stay aligned; a colour word outside the four
            ' cases leaves that item with its default fill.
            Dim csiFrecAC As Telerik.Reporting.Charting.ChartSeriesItem = New Telerik.Reporting.Charting.ChartSeriesItem
            Select Case row.Item("colorProRR_AC")
                Case "rojo"
                    csiFrecAC.Appearance.FillStyle.MainColor = colores1(0)
                    csiFrecAC.Appearance.FillStyle.SecondColor = colores2(0)
                Case "amarillo"
                    csiFrecAC.Appearance.FillStyle.MainColor = colores1(1)
                    csiFrecAC.Appearance.FillStyle.SecondColor = colores2(1)
                Case "verde"
                    csiFrecAC.Appearance.FillStyle.MainColor = colores1(2)
                    csiFrecAC.Appearance.FillStyle.SecondColor = colores2(2)
                Case "naranja"
                    csiFrecAC.Appearance.FillStyle.MainColor = colores1(3)
                    csiFrecAC.Appearance.FillStyle.SecondColor = colores2(3)
            End Select
            Dim csiSev As Telerik.Reporting.Charting.ChartSeriesItem = New Telerik.Reporting.Charting.ChartSeriesItem
            ' The second series takes its colour from colorProRR, independently of the first
            ' series' colour column, so one area's two bars can differ in colour.
            Select Case row.Item("colorProRR")
                Case "rojo"
                    csiSev.Appearance.FillStyle.MainColor = colores1(0)
                    csiSev.Appearance.FillStyle.SecondColor = colores2(0)
                Case "amarillo"
                    csiSev.Appearance.FillStyle.MainColor = colores1(1)
                    csiSev.Appearance.FillStyle.SecondColor = colores2(1)
                Case "verde"
                    csiSev.Appearance.FillStyle.MainColor = colores1(2)
                    csiSev.Appearance.FillStyle.SecondColor = colores2(2)
                Case "naranja"
                    csiSev.Appearance.FillStyle.MainColor = colores1(3)
                    csiSev.Appearance.FillStyle.SecondColor = colores2(3)
            End Select

            ' CDbl throws if the column holds DBNull or non-numeric text, which stops the chart
            ' from being built; a proRR_AC of 3 gives a bar 3 units high in the first series.
            csiFrecAC.YValue = CDbl(row.Item("proRR_AC"))
            csiSev.YValue = CDbl(row.Item("valorProRR"))
            SeriesFrecuenciaSeveridad.AddItem(csiFrecAC)
            ' The label added next reads "RR RR (7)" for an idArea of 7.
            SeriesClasificacion.AddItem(csiSev)

            'agregar xvalues
            Chart1.PlotArea.XAxis.AddItem("RR RR (" & row.Item("idArea") & ")")

        Next

        'CONFIGURACION DE AREA PARA PROCESOS
        'configuracion de etiquetas de aproximacion a la posicion del texto 
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        'configuramos la posicion del texto del eje
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        ' Turning Auto off makes the fixed Y offset of 2.0 on the next line take effect instead of
        ' automatic label placement.
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0
        'amarramos otra propiedad para que las etiquetas salgan en 0 sin mover la posicion del texto hacia otro sitio
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The order of these two Add calls decides which series comes first in each area's pair of
        ' bars; with no rows both series are added empty, and the EmptySeriesMessage enabled in
        ' the designer applies.
        Me.Chart1.Series.Add(SeriesFrecuenciaSeveridad)
        Me.Chart1.Series.Add(SeriesClasificacion)

    End Sub

#End Region

#Region "Diseñador"

    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraficaComparativoConsolidadoArea))
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim Corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim Corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(8.667724609375R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.Chart1, Me.TextBox1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.13862448930740356R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.3677247166633606R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.400000095367432R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=NivelRiesgo()"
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
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.3677247166633606R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        Corners2.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners2.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners2.RoundSize = 6
        Corners2.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners2.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Me.Chart1.PlotArea.Appearance.Corners = Corners2
        ChartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = ChartMargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Solid
        Me.Chart1.PlotArea.Appearance.FillStyle.GammaCorrection = False
        Me.Chart1.PlotArea.Appearance.FillStyle.MainColor = System.Drawing.Color.White
        Me.Chart1.PlotArea.Appearance.Position.Auto = False
        Me.Chart1.PlotArea.Appearance.Position.X = 44.08!
        Me.Chart1.PlotArea.Appearance.Position.Y = 13.95!
        Me.Chart1.PlotArea.EmptySeriesMessage.Appearance.Visible = True
        Me.Chart1.PlotArea.EmptySeriesMessage.Visible = True
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.DimGray
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Border.Width = 2.0!
        Corners1.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = Corners1
        Me.Chart1.PlotArea.XAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.Black
        Me.Chart1.PlotArea.YAxis.Appearance.MinorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.Appearance.MinorTick.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.399899959564209R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.767825126647949R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.7849850058555603R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox1.Value = "=RRvsRR()"
        '
        'GraficaComparativoConsolidadoArea
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[String]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(15.600000381469727R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    ''' <summary>
    ''' WithEvents is required for the Handles Chart1.NeedDataSource clause to hook the data routine
    ''' to this chart.
    ''' </summary>
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox

#End Region
End Class
