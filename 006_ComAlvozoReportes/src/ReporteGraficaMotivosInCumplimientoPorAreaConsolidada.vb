' Builds a Telerik bar chart showing what percentage of all recorded noncompliance reasons each
' reason accounts for, for one study and stage. Setting the IdEstudio, IdEstudioArea and IdEtapa
' properties writes the values into report parameters of the same names, so set them before
' rendering. When the chart requests data, Chart1_NeedDataSource reads IdEstudio and IdEtapa back
' from the processing report and queries the consolidated reason counts. It then turns each count
' into a share of the total and gives each bar a gradient from two parallel color palettes.
Imports System.Drawing

Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class ReporteGraficaMotivosInCumplimientoPorAreaConsolidada
    Inherits Telerik.Reporting.Report

    Private _idEstudio As Int32
    ''' <summary>
    ''' The setter writes the report parameter before the backing field, so a report without an
    ''' "IdEstudio" parameter fails before the field changes.
    ''' </summary>
    Public Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get
        Set(value As Int32)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(IdEstudio As Int32)
        Me.ReportParameters.Item("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEstudioArea As Int32
    Public Property IdEstudioArea() As Int32
        Get
            Return _idEstudioArea
        End Get
        Set(value As Int32)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarEstudioArea(IdEstudioArea As Int32)
        Me.ReportParameters.Item("IdEstudioArea").Value = IdEstudioArea
    End Sub

    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(IdEtapa As String)
        Me.ReportParameters.Item("IdEtapa").Value = IdEtapa
    End Sub

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shared, so it can be called without a report instance; it returns the localized text from
    ''' the Idioma resources.
    ''' </summary>
    Public Shared Function PM() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function

    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.MotivosIncumplimiento
    End Function

    Private Sub Chart1_NeedDataSource(sender As Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The sender is the runtime chart, so its Report exposes the parameter values in effect
        ' for this rendering rather than design-time defaults.
        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim reportItem As Telerik.Reporting.Processing.Report = processingChart.Report

        Dim _idEstudio As String
        Dim IdEtapa As String

        Dim paletaColorBarraA() As System.Drawing.Color
        Dim paletaColorBarraB() As System.Drawing.Color

        _idEstudio = reportItem.Parameters("IdEstudio").ToString
        IdEtapa = reportItem.Parameters("IdEtapa").ToString

        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        ' The legend is positioned but then hidden, so the position only matters if Visible is
        ' turned back on.
        Chart1.Legend.Visible = False

        Dim targetPointSeries As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries()
        ' Clearing the series and X axis keeps items from piling up if the chart is bound more
        ' than once.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        targetPointSeries.Name = ""

        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        targetPointSeries.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        targetPointSeries.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        targetPointSeries.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue

        targetPointSeries.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        targetPointSeries.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black

        targetPointSeries.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.OutsideEnd


        Dim auditoria As New audDaoResultadosEvaluacionCumplimientoConsolidaArea
        Dim ds As DataSet = auditoria.CantidadTotalMotivosporAreaConsolidada(CInt(_idEstudio), IdEtapa)
        Dim totalMotivos As Integer = 0
        Dim pos As Integer = 0
        Dim filam As System.Data.DataRow

        'calcular total
        Dim sumaVeces As Object = ds.Tables(0).Compute("sum(numeroveces)", "")
        ' If the table is empty or every numeroveces is null, the sum is DBNull and totalMotivos
        ' stays 0.
        If Not IsDBNull(sumaVeces) Then totalMotivos += CInt(sumaVeces.ToString)

        For Each filam In ds.Tables(0).Rows
            ' Each share is rounded to two decimals by formatting and parsing back with CDec in
            ' the current culture. For example, 3 occurrences out of 12 gives 25.00.
            filam("porcentaje") = CDec(Format((filam("numeroveces") * 100) / totalMotivos, "#,##0.00"))
            targetPointSeries.AddItem(filam("porcentaje"))
            ' X-axis labels are added in the same row order as the series items, so bar i lines up
            ' with motive id i.
            Chart1.PlotArea.XAxis.AddItem(filam("idMotivoIoNC"))
        Next filam

        pos = 0
        paletaColorBarraA = New System.Drawing.Color() _
        {
        Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen
        }

        paletaColorBarraB = New System.Drawing.Color() _
     {
     Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen
     }

        For Each itemSerie As Telerik.Reporting.Charting.ChartSeriesItem In targetPointSeries.Items
            ' Both palettes hold 9 colors (indexes 0–8), so the colors wrap around. The 10th bar
            ' reuses index 0.
            If pos > 8 Then
                pos = 0
            End If
            ' MainColor and SecondColor come from the same index, so each bar gets a matched pair
            ' of colors for its gradient.
            itemSerie.Appearance.FillStyle.MainColor = paletaColorBarraA(pos)
            itemSerie.Appearance.FillStyle.SecondColor = paletaColorBarraB(pos)
            pos = pos + 1
        Next itemSerie

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' With Auto off and no aligned position, the labels sit at a fixed vertical offset of 5.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5

        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = CType(0, Single)
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        Chart1.Series.Add(targetPointSeries)
    End Sub

End Class
