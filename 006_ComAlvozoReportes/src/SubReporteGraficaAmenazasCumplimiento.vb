' Builds a pie-chart subreport of compliance percentage per threat for one study, site and stage.
' Each of the three ID properties writes its value into the report parameter of the same name.
' When the chart needs data, its NeedDataSource handler reads those parameters back from the
' processing report, queries the data-access object and fills a new pie series with one slice per
' returned row. The properties must therefore be set before the report is processed. The backing
' fields serve only the getters.
Imports LogicaNegocio.audEjecutarAuditoria
Imports Telerik.Reporting
Imports Telerik.Reporting.Charting
Imports AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class SubReporteGraficaAmenazasCumplimiento
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backing fields returned by the getters. The chart handler reads the report parameters
    ''' instead, never these fields.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idSitioSeleccionado As Integer
    Private _idEtapa As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property IdEmpresa As Integer
    ''' <summary>
    ''' The setter copies the value into the "IdEstudio" report parameter, which
    ''' Chart1_NeedDataSource later reads, and then stores it.
    ''' </summary>
    Public Property IdEstudio As Integer
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Works like IdEstudio, but feeds the "IdSitioSeleccionado" parameter that selects the site
    ''' passed to the query.
    ''' </summary>
    Public Property IdSitioSeleccionado As Integer
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
        Get
            Return _idSitioSeleccionado
        End Get
    End Property

    Protected Sub InicializarSitio(ByVal IdSitioSeleccionado As Integer)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub

    Public Property IdEtapa As String
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
        Get
            Return _idEtapa
        End Get
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' These Shared accessors return localized text from the Idioma resources and can be called
    ''' without a report instance.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeCumpliControles
    End Function

    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.Amenazas
    End Function

    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    Private Sub Chart1_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The sender is the processing-time chart. Its Report carries the parameter values in
        ' effect for this rendering.
        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim report As Telerik.Reporting.Processing.Report = processingChart.Report

        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        Me.Chart1.Legend.Visible = False
        Dim serie As ChartSeries = New ChartSeries()
        ' Clearing the series and the axis items first keeps a repeated data request from stacking
        ' a second set of slices and labels onto the chart.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serie.Name = ""
        serie.Type = ChartSeriesType.Pie
        serie.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        serie.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        serie.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.InsideCenter
        serie.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.BestFit
        Dim varResultadoCumplimiento As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza()
        ' Each parameter is turned into text and passed to AmenazasporSitio in the order study,
        ' site, stage.
        Dim IdEstudio As String = report.Parameters("IdEstudio").ToString()
        Dim IdSitio As String = report.Parameters("IdSitioSeleccionado").ToString()
        Dim IdEtapa As String = report.Parameters("IdEtapa").ToString()
        Dim data As DataSet = varResultadoCumplimiento.AmenazasporSitio(IdEstudio, IdSitio, IdEtapa)
        ' Only the first table is read. Each row adds one slice from porcentajecumplimiento and
        ' one axis item from idAmenaza, so slices and labels match by row order. An empty table
        ' leaves the pie with no slices, and the color loop does nothing.
        For Each dr As DataRow In data.Tables(0).Rows
            serie.AddItem(dr("porcentajecumplimiento"))
            Me.Chart1.PlotArea.XAxis.AddItem(dr("idAmenaza"))
        Next
        Dim i As Integer = 0

        ' These are two parallel nine-entry palettes. The same index gives a slice both its main
        ' and its second fill color.
        Dim seriescolor1 As System.Drawing.Color() = New System.Drawing.Color() {System.Drawing.Color.PaleGreen, System.Drawing.Color.LightYellow, System.Drawing.Color.LightBlue, System.Drawing.Color.OrangeRed, System.Drawing.Color.Plum, System.Drawing.Color.Lavender, System.Drawing.Color.Beige, System.Drawing.Color.GhostWhite, System.Drawing.Color.SeaGreen}
        Dim seriescolor2 As System.Drawing.Color() = New System.Drawing.Color() {System.Drawing.Color.MediumSeaGreen, System.Drawing.Color.Yellow, System.Drawing.Color.DodgerBlue, System.Drawing.Color.Orange, System.Drawing.Color.Orchid, System.Drawing.Color.Gray, System.Drawing.Color.Khaki, System.Drawing.Color.CadetBlue, System.Drawing.Color.LightSeaGreen}

        For Each item As ChartSeriesItem In serie.Items
            ' The index wraps after 8, so colors repeat every nine slices. With 11 rows, slice 10
            ' goes back to index 0 (PaleGreen and MediumSeaGreen) and slice 11 uses index 1.
            If (i > 8) Then
                i = 0
            End If
            item.Appearance.FillStyle.MainColor = seriescolor1(i)
            item.Appearance.FillStyle.SecondColor = seriescolor2(i)
            i = i + 1
        Next
        ' With auto-scaling off, the axis shows the idAmenaza items added above rather than
        ' generated ticks. Labels get a fixed left position at Y = 5 with no rotation.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Left
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is attached only after all its items and colors are set, so the chart
        ' receives it complete.
        Me.Chart1.Series.Add(serie)
    End Sub

End Class
