' Builds a Telerik report whose chart shows one bar per organisational area with its consolidated
' compliance percentage. The public Id properties copy each value into the report parameter of the
' same name and keep a local copy. When the chart asks for data, its handler reads the study,
' company and stage ids back from the processing report's parameters. It then queries the
' consolidated-area results, adds one bar and one x-axis label per returned row, and colours the
' bars from two nine-entry palettes.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Partial Public Class ReporteGraficaSitiosCumplimientoPorAreaConsolidada
    Inherits Telerik.Reporting.Report

#Region "Constructor y Finalize "

    Public Sub New()
        ' Requerido para el diseñador de Telerik Reporting
        InitializeComponent()
    End Sub
#End Region

#Region "Propeidades Públicas"
    ''' <summary>
    ''' Writes the id into the IdEmpresa report parameter, which is where the chart handler reads it
    ''' back at render time.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter fills the report parameter before caching the value, but the getter returns only
    ''' the cached field, so a value set directly through ReportParameters is not reflected here.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
    Private _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other ids, the stage id is a String and goes to the parameter unchanged.
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
#End Region

#Region "Controles de usuario "
    ''' <summary>
    ''' Returns the localized compliance-percentage caption from the Idioma resources; because it is
    ''' Shared it needs no report instance.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeCumpliControles
    End Function

    Public Shared Function Areas() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
#End Region

    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The sender is the processing chart for the current rendering, so its Report supplies
        ' that run's parameter values, turned into strings for the data call.
        Dim processingChart As Telerik.Reporting.Processing.Chart = sender
        Dim instanceReport = processingChart.Report
        Dim IdEstudio As String = instanceReport.Parameters("IdEstudio").ToString
        Dim IdEmpresa As String = instanceReport.Parameters("IdEmpresa").ToString
        Dim IdEtapa As String = instanceReport.Parameters("IdEtapa").ToString

        ' The two arrays are used in parallel: index i gives one bar its main fill in color1 and
        ' its second fill in color2.
        Dim color1 As Color() = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim color2 As Color() = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        'Grafica Arriba
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Styles.AlignedPositions.Top
        Me.Chart1.Legend.Visible = False

        Dim series As ChartSeries = New ChartSeries

        ' Removes series and axis items left on the chart definition so each run starts empty
        ' before this run's data is added.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        series.Name = ""
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        series.Type = ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue
        series.Appearance.LabelAppearance.Position.AlignedPosition = Styles.AlignedPositions.Center
        series.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' Places each bar's value label at the bar's end.
        series.Appearance.LabelAppearance.LabelLocation = Styles.StyleSeriesItemLabel.ItemLabelLocation.Ends

        Dim objDao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoConsolidaArea
        ' The first table of the result must contain the columns porcentajecumplimiento and
        ' idArea, which the loop below reads.
        Dim objResultado As DataSet = objDao.ResultadosResumenporAreaConsolidado(IdEstudio, IdEtapa, IdEmpresa, "")

        ' Each row adds one bar and one axis label in the same order, so bar n lines up with label
        ' n; an empty table leaves an empty series.
        For Each NewRow As DataRow In objResultado.Tables(0).Rows
            series.AddItem(NewRow("porcentajecumplimiento"))
            Me.Chart1.PlotArea.XAxis.AddItem(NewRow("idArea"))
        Next

        Dim contador As Integer = 0
        For Each chartItem As ChartSeriesItem In series.Items
            ' Cycles through the nine palette slots: the tenth bar finds contador at 9, resets to
            ' 0 and gets PaleGreen over MediumSeaGreen, like the first bar.
            If contador > 8 Then
                contador = 0
            End If
            chartItem.Appearance.FillStyle.MainColor = color1(contador)
            chartItem.Appearance.FillStyle.SecondColor = color2(contador)
            contador += 1
        Next

        ' With AutoScale off, the axis shows only the idArea items added above, with labels placed
        ' by hand at Y 5 and no rotation.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0!
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0!
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The series is attached only after all of its items and colours are set.
        Me.Chart1.Series.Add(series)
    End Sub
End Class
