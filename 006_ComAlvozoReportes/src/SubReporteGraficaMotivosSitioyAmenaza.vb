Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatos
''' <summary>
''' Draws a pie chart of how often each reason occurs for one study, stage and selected site. It
''' also shows a rotated caption beside the chart and a caption below it, both taken from localized
''' resources. InitializeComponent lays out the sections and chart styling and declares the three
''' report parameters IdEstudio, IdSitioSeleccionado and IdEtapa. When the chart asks for data, its
''' NeedDataSource handler reads those parameter values from the processing report, fetches counts
''' through a data-access object, turns each count into a percentage of the total, and builds one
''' coloured series whose slices line up with axis labels. Those parameters must hold values before
''' rendering, because the handler reads nothing else.
''' </summary>
Public Class SubReporteGraficaMotivosSitioyAmenaza
    Inherits Telerik.Reporting.Report
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox

    Private Sub InitializeComponent()
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle
        Dim ChartPaddings1 As New Telerik.Reporting.Charting.Styles.ChartPaddings
        Dim Corners1 As Telerik.Reporting.Charting.Styles.Corners
        Dim Corners2 As Telerik.Reporting.Charting.Styles.Corners
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubReporteGraficaMotivosSitioyAmenaza))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter
        ChartMarginsTitle1 = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle
        Corners1 = New Telerik.Reporting.Charting.Styles.Corners
        ChartMargins1 = New Telerik.Reporting.Charting.Styles.ChartMargins
        Corners2 = New Telerik.Reporting.Charting.Styles.Corners
        ReportParameter1 = New Telerik.Reporting.ReportParameter
        ReportParameter2 = New Telerik.Reporting.ReportParameter
        ReportParameter3 = New Telerik.Reporting.ReportParameter
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.Chart1 = New Telerik.Reporting.Chart
        Me.txtTitulo = New Telerik.Reporting.TextBox
        Me.TextBox1 = New Telerik.Reporting.TextBox
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(8.667724609375R, Telerik.Reporting.Drawing.UnitType.Cm)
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
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.8201058506965637R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        Corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners1.RoundSize = 6
        Corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Square
        Corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Square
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
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.10582010447978973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.06772490590810776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtTitulo.Value = "=Porcentaje()"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.820106029510498R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.147289276123047R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox1.Value = "=Motivos()"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        '
        'SubReporteGraficaMotivosSitioyAmenaza
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        ReportParameter1.Name = "IdEstudio"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdSitioSeleccionado"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The value is copied into the IdEstudio report parameter, which is what
            ' NeedDataSource reads. IdEtapa and IdSitioseleccionado only store a field, so those
            ' parameters must be set directly.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The name "IdEstudio" must match ReportParameter1.Name set in InitializeComponent
        ' exactly, or the lookup does not reach the declared parameter.
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' A String, matching ReportParameter3, which is given no Type, and it reaches the query as
    ''' text.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            _idEtapa = value
        End Set
    End Property

    Private _idSitioSeleccionado As Integer
    Public Property IdSitioseleccionado() As Integer
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As Integer)
            _idSitioSeleccionado = value
        End Set
    End Property

    ''' <summary>
    ''' InitializeComponent must run first because the IdEstudio setter indexes ReportParameters,
    ''' which is only filled there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Called by txtTitulo through the expression "=Porcentaje()", so it must stay Public Shared.
    ''' </summary>
    Public Shared Function Porcentaje() As String
        ' The text comes from the Idioma resources, so it follows the current UI culture.
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function

    ''' <summary>
    ''' Called by TextBox1 through the expression "=Motivos()", so it must stay Public Shared.
    ''' </summary>
    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.MotivosIncumplimiento
    End Function


    ''' <summary>
    ''' Builds one pie series from the counts per reason for the study, stage and site in the report
    ''' parameters, turned into whole percentages.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource


        ' The sender is the processing-time chart built for this run, not the Chart1 definition,
        ' and its Report holds the parameter values resolved for this run.
        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)

        Dim processingReport As Telerik.Reporting.Processing.Report = processingChart.Report

        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.RightTop

        Chart1.Legend.Visible = False

        Dim nombreGrafica As String = "Cantidad Motivos"

        Dim serieGrafica As New ChartSeries

        'Limpio las series
        Chart1.Series.Clear()
        ' Clearing both the series and the axis items first keeps a repeated NeedDataSource call
        ' from stacking new slices and labels on top of earlier ones.
        Chart1.PlotArea.XAxis.Clear()

        serieGrafica.Name = nombreGrafica
        serieGrafica.Type = Telerik.Reporting.Charting.ChartSeriesType.Pie
        serieGrafica.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        serieGrafica.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        serieGrafica.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        serieGrafica.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieGrafica.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Center

        Dim gestor As New audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim sIdEstudioParameter As String
        Dim sIdEtapaParameter As String
        Dim sSitioSeleccionado As String

        ' The data is read from the processing report's parameters, not from the properties of
        ' this class.
        sIdEstudioParameter = processingReport.Parameters("IdEstudio").ToString
        sSitioSeleccionado = processingReport.Parameters("IdSitioSeleccionado").ToString
        sIdEtapaParameter = processingReport.Parameters("IdEtapa").ToString

        ' CInt fails if the study parameter is not numeric text, while the stage and site values
        ' are passed through unconverted as strings.
        Dim SitiosAmenazasEstudio As System.Data.DataSet = gestor.CantidadMotivosporSitioyAmenaza(CInt(sIdEstudioParameter), sIdEtapaParameter, sSitioSeleccionado, "", "", "")
        Dim total As Integer = 0
        Dim porc As Integer = 0

        ' Total of all counts, the divisor for every row's percentage below.
        Dim sumaVeces As Object = SitiosAmenazasEstudio.Tables(0).Compute("sum(numeroveces)", "")
        ' Compute returns DBNull when there are no rows or every numeroveces is null, which leaves
        ' total at 0. For example, counts 2, 3 and 5 give a total of 10.
        If Not IsDBNull(sumaVeces) Then total = total + CInt(sumaVeces.ToString())


        For Each row As System.Data.DataRow In SitiosAmenazasEstudio.Tables(0).Rows
            ' CInt on the formatted text rounds to a whole percent, e.g. 1 of 3 gives 33.33 then
            ' 33, so three equal reasons add up to 99, not 100.
            row("porcentaje") = CInt(Format((row("numeroveces") * 100) / total, "#,##0.00"))

        Next

        ' Slices and axis labels are added in one pass in the same row order, so the nth slice
        ' pairs with the nth reason label.
        For Each row As System.Data.DataRow In SitiosAmenazasEstudio.Tables(0).Rows
            ' Each slice value is the rounded whole percent, so counts 2, 3 and 5 of 10 become
            ' slices of 20, 30 and 50.
            serieGrafica.AddItem(row("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(row("idMotivoIoNC"))
        Next


        Dim i As Integer = 0

        Dim colores() As Color = {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, _
                                  Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}

        Dim coloresSegundo() As Color = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, _
                                         Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        ' Items are walked in the order they were added, so each colour pair follows the row order
        ' of the query result.
        For Each serieItem As ChartSeriesItem In serieGrafica.Items


            ' Both colour arrays hold 9 entries, so the index wraps after the ninth slice and the
            ' tenth reuses PaleGreen. Keep the two arrays the same length.
            If (i > 8) Then
                i = 0
            End If
            serieItem.Appearance.FillStyle.MainColor = colores(i)
            serieItem.Appearance.FillStyle.SecondColor = coloresSegundo(i)
            i = i + 1
        Next


        ' With AutoScale off, the axis keeps the reason ids added above instead of producing its
        ' own range.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' The label position is fixed by hand because Auto is switched off on the line above, so Y
        ' takes effect.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = CType(5, Single)
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Chart1.PlotArea.XAxis.TextAppearance.TextProperties.Color = Color.Black
        ' The series is attached only after its items and colours are complete, so the chart
        ' receives it fully built.
        Chart1.Series.Add(serieGrafica)

    End Sub
End Class
