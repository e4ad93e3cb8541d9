' Draws a Telerik report chart of compliance percentages per site for one company, study and study
' area. Each parameter property keeps its value in a backing field and also copies it into the
' report parameter of the same name. When the chart asks for data, the handler reads those
' parameters back from the processing report and queries averages through the data access object.
' It then fills a single series with one item per returned row and colors the items from two
' paired palettes.
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Processing
Imports System.Drawing

Partial Public Class GraficaEvaluacionAreaArea
    Inherits Telerik.Reporting.Report

#Region "Parámetros"
    ''' <summary>
    ''' The chart handler reads report parameters, not the backing field, so assigning this property
    ''' is how the company id reaches the query.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Set(ByVal value As Integer)
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property
    Private _idEmpresa As Integer
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Property IdEstudio() As Integer
        Set(ByVal value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property
    Private _idEstudio As Integer
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Public Property IdEstudioArea() As Integer
        Set(ByVal value As Integer)
            Me.InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
        Get
            Return _idEstudioArea
        End Get
    End Property
    Private _idEstudioArea As Integer
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
    ''' <summary>
    ''' Unlike the other identifiers this one is a String, and it is stored in the report parameter
    ''' as text.
    ''' </summary>
    Public Property IdEtapa() As String
        Set(ByVal value As String)
            Me.InicializarEtapa(value)
            _idEtapa = value
        End Set
        Get
            Return _idEtapa
        End Get
    End Property
    Private _idEtapa As String
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    'Funciones para traducción
    Public Shared Function PC() As String
        ' Returns the localized text from the Idioma resources, and because it is Shared no report
        ' instance is needed.
        Return My.Resources.Idioma.PorcentajeExactitud
    End Function

    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function
#End Region
    Public Sub New()
        MyBase.New()

        'Required for telerik Reporting designer support
        InitializeComponent()

        'Add any constructor code after InitializeComponent call.
    End Sub
    ''' <summary>
    ''' Inicializa la gráfica
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        'Declaración de variables
        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport As Telerik.Reporting.Processing.Report = processingChart.Report
        ' Parameter values are taken as text and later converted with CInt, so a missing or
        ' non-numeric company or study value makes the conversion throw.
        Dim strIdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim strIdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString
        Dim strIdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim strIdEstudioArea As String = processingReport.Parameters("IdEstudioArea").ToString

        Me.Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Me.Chart1.Legend.Visible = False

        Dim series As New ChartSeries
        ' Clearing the series and axis items drops anything left from the designer or an earlier
        ' data request, so items do not pile up when the chart is rendered again.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        series.Name = ""

        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()


        series.Type = CType(1, Telerik.Reporting.Charting.ChartSeriesType)
        series.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        series.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        series.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        series.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        series.Appearance.LabelAppearance.LabelLocation = CType(1, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)

        Dim oDao As New audDaoInformeAuditoria
        ' The third argument is passed as an empty string and the study area id is passed as text.
        ' Each returned row must have proPorcentajeCumplimiento and idSitio columns.
        Dim dataSet As DataSet = oDao.PromedioAgrupadoSitioAmenaza(CInt(strIdEmpresa), CInt(strIdEstudio), "", strIdEstudioArea)

        ' The value and its axis label are added in the same pass, so item n lines up with label
        ' n. With no rows the series stays empty.
        For Each dataRowData As DataRow In dataSet.Tables(0).Rows

            series.AddItem(dataRowData("proPorcentajeCumplimiento"))
            Chart1.PlotArea.XAxis.AddItem(dataRowData("idSitio"))

        Next

        Dim i As Integer = 0

        Dim colors As Color() = {
            Color.PaleGreen,
            Color.LightYellow,
            Color.LightBlue,
            Color.OrangeRed,
            Color.Plum,
            Color.Lavender,
            Color.Beige,
            Color.GhostWhite,
            Color.SeaGreen}

        Dim colors1 As Color() = {
          Color.MediumSeaGreen,
          Color.Yellow,
          Color.DodgerBlue,
          Color.Orange,
          Color.Orchid,
          Color.Gray,
          Color.Khaki,
          Color.CadetBlue,
          Color.LightSeaGreen}

        ' Both palettes hold nine colors, so index i picks a matching pair and wraps after the
        ' ninth item. For example, items 1 to 9 use indices 0 to 8. Before item 10, i is 9, which
        ' is greater than 8, so it resets to 0 and item 10 uses PaleGreen with MediumSeaGreen.
        For Each serieItem As ChartSeriesItem In series.Items
            If (i > 8) Then
                i = 0
            End If
            serieItem.Appearance.FillStyle.MainColor = colors(i)
            serieItem.Appearance.FillStyle.SecondColor = colors1(i)
            i += 1
        Next
        Me.Chart1.PlotArea.XAxis.AutoScale = False

        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = CType(0, Telerik.Reporting.Charting.Styles.AlignedPositions)
        ' Turning off automatic positioning makes the fixed Y offset of 5 apply to the axis
        ' labels.
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0

        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = CType(1, Telerik.Reporting.Charting.Styles.ChartAxisVisibility)
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is attached only after all its items are added and colored.
        Me.Chart1.Series.Add(series)
    End Sub
End Class
