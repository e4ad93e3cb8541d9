Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Drawing
''' <summary>
''' Audit report with one bar pair per area, comparing residual risk before and after compliance
''' tests and colouring each bar by its risk level.
''' </summary>
Public Class ReporteGraficaComparativoRRAntesyDespuesPruebas
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DetailSection1 holds every item in the report: the chart at the top, TextBox1 directly under
    ''' it, and txtTitulo in the strip to the chart's left. The section is 8.4 cm tall, which is
    ''' enough for the chart plus the caption below it.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The designer settings give Chart1 only its layout and styling, and it has no series of its
    ''' own; Chart1_NeedDataSource builds its bars and axis labels.
    ''' </summary>
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    ''' <summary>
    ''' Turned 270 degrees and 0.647 cm wide, this box ends at the 0.82 cm where the chart begins,
    ''' so it reads as a vertical caption beside the bars.
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox

    ''' <summary>
    ''' Only the IdEmpresa getter reads this field; it keeps the value last given through the
    ''' property.
    ''' </summary>
    Private _idEmpresa As Integer

    Private Sub InitializeComponent()
        Dim styleMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim chartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim chartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteGraficaComparativoRRAntesyDespuesPruebas))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(8.399999618530273R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.Chart1, Me.txtTitulo})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.82010585069656372R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.400200366973877R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.80413275957107544R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox1.Style.Font.Italic = True
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox1.Value = "=RRvsRR()"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        chartPaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = chartPaddings1
        Me.Chart1.BitmapResolution = 96.0!
        styleMarginsTitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        styleMarginsTitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        styleMarginsTitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        styleMarginsTitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = styleMarginsTitle1
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.82010585069656372R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.99087424133904E-05R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Round
        corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Round
        corners1.RoundSize = 6
        corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Round
        corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Round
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
        Me.Chart1.PlotArea.Appearance.Position.X = 44.08!
        Me.Chart1.PlotArea.Appearance.Position.Y = 13.95!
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
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.399899959564209R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.1729159951210022R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.64699000120162964R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.4000000953674316R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=NivelRiesgo()"
        '
        'ReporteGraficaComparativoRRAntesyDespuesPruebas
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        ReportParameter1.Name = "IdEstudio"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEmpresa"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(15.500000953674316R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Permite ingresar valores a la propiedad 
    ''' </summary>
    ''' <value>The Empresa.</value>
    ''' <remarks></remarks>
    Public Property IdEmpresa() As Integer
        Get
            ' If the report parameter is assigned directly, this getter can return a different
            ' value from the parameter.
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' The report parameter is set before the field because the chart reads only the
            ' parameter.
            InicializarEmpresa(Value)
            _idEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Método que permite asignar el valor de la empresa al parámetro del reporte 
    ''' </summary>
    ''' <param name="IdEmpresa">Id del a empresa.</param>
    ''' <remarks></remarks>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' The lookup is by name, so "IdEmpresa" must match the parameter registered in
        ' InitializeComponent, which New runs before any setter can be called.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The same pattern as IdEmpresa: the field serves the getter, and the report parameter carries
    ''' the value to the chart.
    ''' </summary>
    Private _idEstudio As Integer

    ''' <summary>
    ''' Permite ingresar valores a la propiedad 
    ''' </summary>
    ''' <value>The Estudio.</value>
    ''' <remarks></remarks>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)
            ' As with IdEmpresa, the parameter is updated first, because it is what
            ' Chart1_NeedDataSource reads.
            InicializarEstudio(Value)
            _idEstudio = Value
        End Set
    End Property

    ''' <summary>
    ''' Método que permite asignar el valor del estudio al parámetro del reporte 
    ''' </summary>
    ''' <param name="IdEstudio">Id del estudio.</param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The IdEstudio parameter is declared with the Integer type in InitializeComponent, so
        ' this value matches it.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Unlike the other two identifiers, this one is a String, to match the IdEtapa parameter,
    ''' which is declared without a Type.
    ''' </summary>
    Private _idEtapa As String

    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal Value As String)
            InicializarEtapa(Value)
            _idEtapa = Value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' The string is stored as given, with no check for an empty value.
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' InitializeComponent creates the three report parameters, and the property setters index
    ''' those parameters by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Bound by the "=RRvsRR()" expression in TextBox1, so it must stay Public Shared under this
    ''' name.
    ''' </summary>
    Public Shared Function RRvsRR() As String
        ' The text comes from the Idioma resources, so the caption follows the resource culture in
        ' effect when the report renders.
        Return My.Resources.Idioma.RRVSRR
    End Function
    ''' <summary>
    ''' Bound by the "=NivelRiesgo()" expression in txtTitulo, so it must stay Public Shared under
    ''' this name.
    ''' </summary>
    Public Shared Function NivelRiesgo() As String
        ' Also read from Idioma, so the vertical caption is localised the same way as the bottom
        ' caption.
        Return My.Resources.Idioma.Riesgo
    End Function

    ''' <summary>
    ''' Builds both series on every render from the IdEstudio, IdEmpresa and IdEtapa values of the
    ''' report being processed.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        'Establecemos las propiedades para la grafica
        Chart1.Legend.Visible = False
        ' Clearing the series and axis labels on each call stops bars and labels from an earlier
        ' render piling up on the same Chart1 definition.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()
        ' The sender is the processing instance of the chart. Its Report gives the parameter
        ' values resolved for this render.
        Dim chart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport As Telerik.Reporting.Processing.Report = chart.Report
        ' These are read from the processing report's parameters, not from the private fields, so
        ' values reach here only through ReportParameters.
        Dim intIdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        ' Each parameter is turned into text with ToString, and these strings are what the data
        ' call receives.
        Dim intIdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        ' The data call takes the values in the order estudio, 0, empresa, etapa, not in the order
        ' they are read here.
        Dim intIdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString
        'Instanciamos la clase dao
        Dim daoComparativoPruebasControles As New AccesoDatosImpl.audEjecutarAuditoria.audDaoComparativoPruebasCumplimiento
        'Obtenemos la informacion a representar en la grafica
        Dim dsInformacion As DataSet = daoComparativoPruebasControles.ComparacionRiesgoResidualAntesyDespuesPruebas(intIdEstudio, 0, intIdEmpresa, intIdEtapa)
        'Aqui agregamos los datos a la grafica
        Dim RRAntes As New Telerik.Reporting.Charting.ChartSeries
        ' Both series are bar series, so each area gets two bars side by side.
        RRAntes.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        Dim RRDespues As New Telerik.Reporting.Charting.ChartSeries
        RRDespues.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        ' The index order is rojo 0, amarillo 1, verde 2, naranja 3. Both arrays hold the same
        ' colours, so the second colour always equals the main one.
        Dim ColorBarra() = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        Dim ColorGradiente() = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        ' Each row adds one before bar, one after bar and one axis label, so item n of each series
        ' lines up with label n. An empty table adds nothing, and the empty-series message is
        ' shown.
        For Each fila As DataRow In dsInformacion.Tables(0).Rows
            ' A new item is created for each row, so each bar keeps its own fill.
            Dim RRAntesPunto As New Telerik.Reporting.Charting.ChartSeriesItem()
            ' A colour name outside the four listed leaves the bar with its default fill.
            If fila("ColorNivelRR") = "rojo" Then
                ' The four checks are separate Ifs, but a given value can equal at most one of the
                ' names, so at most one colour pair is applied.
                RRAntesPunto.Appearance.FillStyle.MainColor = ColorBarra(0)
                RRAntesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(0)
            End If
            If fila("ColorNivelRR") = "amarillo" Then
                RRAntesPunto.Appearance.FillStyle.MainColor = ColorBarra(1)
                RRAntesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(1)
            End If
            If fila("ColorNivelRR") = "verde" Then
                RRAntesPunto.Appearance.FillStyle.MainColor = ColorBarra(2)
                RRAntesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(2)
            End If
            If fila("ColorNivelRR") = "naranja" Then
                RRAntesPunto.Appearance.FillStyle.MainColor = ColorBarra(3)
                RRAntesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(3)
            End If
            ' The after bar is coloured from ColorRiesgoResidual, independently of the before bar.
            ' For example, rojo and verde give a red bar followed by a green one for the same
            ' area.
            Dim RRDespuesPunto As New Telerik.Reporting.Charting.ChartSeriesItem()
            'Apartir de aqui evaluamos y colocamos los colores a la grafica para controles despues
            If fila("ColorRiesgoResidual") = "rojo" Then
                RRDespuesPunto.Appearance.FillStyle.MainColor = ColorBarra(0)
                RRDespuesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(0)
            End If
            If fila("ColorRiesgoResidual") = "amarillo" Then
                RRDespuesPunto.Appearance.FillStyle.MainColor = ColorBarra(1)
                RRDespuesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(1)
            End If
            If fila("ColorRiesgoResidual") = "verde" Then
                RRDespuesPunto.Appearance.FillStyle.MainColor = ColorBarra(2)
                RRDespuesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(2)
            End If
            If fila("ColorRiesgoResidual") = "naranja" Then
                RRDespuesPunto.Appearance.FillStyle.MainColor = ColorBarra(3)
                RRDespuesPunto.Appearance.FillStyle.SecondColor = ColorGradiente(3)
            End If

            ' Both heights come from the same row: the before bar from valorRiesgoresidual and the
            ' after bar from idRiesgoresidual.
            RRAntesPunto.YValue = fila("valorRiesgoresidual")
            RRDespuesPunto.YValue = fila("idRiesgoresidual")

            ' Adding both items in the same pass as the label keeps the two series the same length
            ' as the axis label list.
            RRAntes.AddItem(RRAntesPunto)
            RRDespues.AddItem(RRDespuesPunto)
            ' For example, idArea 7 gives the label "RR RR (7)".
            Chart1.PlotArea.XAxis.AddItem("RR RR (" & fila("idArea") & ")")
        Next

        ' Auto scaling is off so the axis shows the labels added in the loop.
        Chart1.PlotArea.XAxis.AutoScale = False
        ' The labels are placed at bottom-left with a fixed Y of 2 and no rotation, so the area
        ' labels stay horizontal under their bars.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomLeft
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        ' The axis text is set to black here, on every render, after the axis settings above.
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The order of adding sets the bar order within each area: before, then after.
        Chart1.Series.Add(RRAntes)
        ' With the legend hidden, the before and after bars can be told apart only by their
        ' position within each pair.
        Chart1.Series.Add(RRDespues)

    End Sub

End Class
