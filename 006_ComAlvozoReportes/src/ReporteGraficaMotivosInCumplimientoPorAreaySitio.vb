' Draws a bar chart of how often each non-compliance reason occurs, as a percentage, for one
' study, stage and study area. The three properties copy their values into report parameters of
' the same name. When the chart asks for data, the handler reads those parameters back, queries
' the reason counts and turns each count into a share of the total. It then adds one colored bar
' and one X-axis label per row. The properties must be set before rendering, because the handler
' reads only the report parameters.
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting
Imports AccesoDatosImpl
Imports LogicaNegocio
Imports System.Drawing
Imports Telerik.Reporting.Processing
Imports System.Data

Partial Public Class ReporteGraficaMotivosInCumplimientoPorAreaySitio
    Inherits Telerik.Reporting.Report
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)

            ' The value reaches the chart only through the IdEstudio report parameter, which
            ' Chart1_NeedDataSource reads; the backing field alone does not affect the chart.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub


    Dim _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)

            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    ''' <summary>
    ''' Kept as a string and passed to the query unchanged, unlike IdEstudio, which the handler
    ''' converts with CInt.
    ''' </summary>
    Dim _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Public Shared Function PM() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function
    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.MotivosIncumplimiento
    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the report designer.
        InitializeComponent()

        End Sub
    ''' <summary>
    ''' Parameters are read from the processing report, not from the fields, so the values set
    ''' through the properties are what drive the query.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim process As Telerik.Reporting.Processing.Report = processingChart.Report
        Dim valorIdEstudio As String = process.Parameters("IdEstudio").ToString
        Dim valorIdEtapa As String = process.Parameters("IdEtapa").ToString
        Dim valorIdEstudioArea As String = process.Parameters("IdEstudioArea").ToString
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = 512
        Chart1.Legend.Visible = False

        Dim serieMotivos As ChartSeries = New ChartSeries
        ' Clearing the series and axis items means a repeated data request rebuilds the chart
        ' instead of appending bars to earlier ones.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serieMotivos.Name = ""
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()


        serieMotivos.Type = ChartSeriesType.Bar
        serieMotivos.Appearance.FillStyle.MainColor = Color.LightBlue
        serieMotivos.Appearance.FillStyle.SecondColor = Color.Blue
        serieMotivos.Appearance.LabelAppearance.Position.AlignedPosition = 32
        serieMotivos.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieMotivos.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim estudio As New AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim data As DataSet = estudio.ConsultarCantidadVecesPresentadosMotivosporArea(CInt(valorIdEstudio), valorIdEtapa, valorIdEstudioArea)
        Dim sumaTotal As Integer = 0
        Dim existeSueldo As Integer = 0
        ' With no rows the sum is DBNull, whose text is empty, so sumaTotal stays 0 and the loop
        ' below has nothing to divide.
        Dim totalVeces As String = data.Tables(0).Compute("sum(numeroveces)", "").ToString
        If totalVeces <> "" Then
            sumaTotal = sumaTotal + CInt(totalVeces)
        End If
        Dim filaMotivo As DataRow

        For Each filaMotivo In data.Tables(0).Rows

            ' Each count becomes a percentage rounded to two decimals; counts 3 and 1 give a total
            ' of 4, so the bars show 75.00 and 25.00.
            filaMotivo("porcentaje") = CDec(Format(filaMotivo("numeroveces") * 100 / sumaTotal, "#,##0.00"))
            serieMotivos.AddItem(filaMotivo("porcentaje"))
            ' One label is added per bar in the same row order, so the labels line up with their
            ' bars.
            Chart1.PlotArea.XAxis.AddItem(filaMotivo("idMotivoIoNC"))
        Next

        Dim contador As Integer = 0
        Dim paletaPrincipal As Color() = {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim paletaSecundaria As Color() = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        For Each itemSerie As ChartSeriesItem In serieMotivos.Items
            ' The nine-color palettes repeat: items 0 to 8 use indexes 0 to 8, and the tenth item
            ' wraps back to index 0.
            If contador > 8 Then
                contador = 0
            End If
            itemSerie.Appearance.FillStyle.MainColor = paletaPrincipal(contador)
            itemSerie.Appearance.FillStyle.SecondColor = paletaSecundaria(contador)
            contador += 1
        Next
        ' Automatic scaling is off, so the X axis keeps the reason labels added in the loop above.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0!
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0!
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The series is attached only after every item has its colors.
        Chart1.Series.Add(serieMotivos)

    End Sub

End Class
