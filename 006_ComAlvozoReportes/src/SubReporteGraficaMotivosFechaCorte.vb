' Draws a bar chart of one cut-off's data as a Telerik subreport. The IdEstudio, IdFechaCorte and
' IdEtapa setters copy their values into report parameters of the same names. When the chart needs
' data, the handler reads those parameters back from the processing report and passes them to the
' data-access query. It turns each row's "numeroveces" into a whole-number percentage of the
' column total and plots one coloured bar per row, labelled with "idMotivo". The properties must
' therefore be set before the report is rendered.
Imports System.Drawing
Imports Telerik.Reporting.Charting

Partial Public Class SubReporteGraficaMotivosFechaCorte
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' Unlike the other identifiers, this value is only stored and never written to a report
    ''' parameter, so it has no effect on the chart query.
    ''' </summary>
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
            ' The report parameter is written before the backing field, so the chart handler,
            ' which reads the parameter rather than the field, sees the new value.
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The parameter is looked up by name, so a parameter called "IdEstudio" must exist in the
        ' report definition.
        Me.ReportParameters("IdEstudio").Value = IdEstudio

    End Sub

    Private _idFechaCorte As Integer
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As Integer)
            Me.InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property

    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte

    End Sub

    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The stage id is kept as a string end to end and is passed to the query as-is.
            Me.ReportParameters("IdEtapa").Value = value
            _idEtapa = value
        End Set
    End Property

    ''' <summary>
    ''' These functions are Shared, so they return the localized resource text without needing a
    ''' report instance.
    ''' </summary>
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.PorcentajeSeguimientoMotivos
    End Function

    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.MotivosIncumplimiento
    End Function


    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        ' The sender is the processing-time chart, and its Report gives the parameter values in
        ' effect for this rendering.
        Dim processingChart As Telerik.Reporting.Processing.Chart = DirectCast(sender, Telerik.Reporting.Processing.Chart)
        Dim myReport As Telerik.Reporting.Processing.Report = DirectCast(processingChart.Report, Telerik.Reporting.Processing.Report)

        'Legend
        'Ubicacion y tamaño
        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)

        'Visible
        Chart1.Legend.Visible = False

        Dim series As New Telerik.Reporting.Charting.ChartSeries
        ' Series and axis items are cleared first, so a repeated data request does not add a
        ' second set of bars and labels.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        series.Name = ""
        series.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        series.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue

        series.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        series.Appearance.TextAppearance.TextProperties.Color = Color.Black

        series.Appearance.LabelAppearance.LabelLocation = 1
        Dim valorIdEstudio As String = myReport.Parameters("IdEstudio").ToString()
        Dim valorIdEtapa As String = myReport.Parameters("IdEtapa").ToString()
        Dim valorIdFechaCorte As String = myReport.Parameters("IdFechaCorte").ToString()

        Dim audDao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoMotivosIncumplimientoSeguimiento()

        Dim ds As DataSet = audDao.ConsultarCantidadMotivosSeguimiento(valorIdEtapa, valorIdEstudio, valorIdFechaCorte)

        Dim total As Integer = 0
        Dim contador As Integer = 0

        ' Compute returns DBNull when the table has no rows or every value is null, and in that
        ' case total stays 0.
        Dim suma As Object = ds.Tables(0).Compute("sum(numeroveces)", "")
        If Not IsDBNull(suma) Then total = total + CInt(suma.ToString())

        For Each row As DataRow In ds.Tables(0).Rows
            ' Each percentage is rounded through a two-decimal string and then to an Integer. For
            ' example, 3 of a total of 8 gives 37.5, then "37.50", and CInt rounds that to 38. The
            ' percentages can therefore add up to slightly more or less than 100.
            row("porcentaje") = CInt(Format((row("numeroveces") * 100) / total, "#,##0.00"))
        Next

        For Each row As DataRow In ds.Tables(0).Rows
            ' Bars and axis labels are added in the same iteration, in table row order, so the bar
            ' at each position matches the label at that position.
            series.AddItem(row("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(row("idMotivo"))
        Next

        Dim count As Integer = 0
        Dim colores As Color() = New System.Drawing.Color() {
                                                            Color.PaleGreen,
                                                            Color.LightYellow,
                                                            Color.LightBlue,
                                                            Color.OrangeRed,
                                                            Color.Plum,
                                                            Color.Lavender,
                                                            Color.Beige,
                                                            Color.GhostWhite,
                                                            Color.SeaGreen}


        Dim colores2 As Color() = New System.Drawing.Color() {
                                                            Color.MediumSeaGreen,
                                                            Color.Yellow,
                                                            Color.DodgerBlue,
                                                            Color.Orange,
                                                            Color.Orchid,
                                                            Color.Gray,
                                                            Color.Khaki,
                                                            Color.CadetBlue,
                                                            Color.LightSeaGreen}



        For Each item As ChartSeriesItem In series.Items


            ' Indexes 0 to 8 match the nine entries of both colour arrays, which pair by position.
            ' When count reaches 9 it restarts, so that item takes the first colour again.
            If count > 8 Then
                count = 0
            End If
            ' Both colour arrays are read at the same index, so each bar gets a matched main and
            ' second fill colour.
            item.Appearance.FillStyle.MainColor = colores(count)
            item.Appearance.FillStyle.SecondColor = colores2(count)
            count = count + 1


        Next


        ' Automatic scaling is turned off so the axis shows the "idMotivo" items added above, not
        ' generated ticks.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = 1
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black


        ' The series is added to the chart only after all its items and colours have been set.
        Chart1.Series.Add(series)


    End Sub
End Class
