' Builds a Telerik report chart that plots one percentage per area for a chosen company, study and
' study area. The three properties store their ids and copy them into same-named report
' parameters. When Chart1 asks for data, the handler reads those parameters back, calls
' PromedioAgrupadoArea, and fills a single series with per-item colors and matching x-axis labels.
' Set the properties before rendering, because the handler reads only the report parameters and
' never the backing fields.
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles
Imports System.Drawing
Partial Public Class GraficaConsolidadoArea

#Region "Parametros"
    Dim _idEmpresa As Integer
    Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The setter writes the report parameter first, and that parameter, not the field, is
            ' what Chart1_NeedDataSource reads at render time.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Dim _idEstudio As Integer
    Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Kept as a string and passed to the query unconverted, unlike the two integer ids.
    ''' </summary>
    Dim _idEstudioArea As String
    Property IdEstudioArea As String
        Get
            Return _idEstudioArea
        End Get
        Set(value As String)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As String)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
#End Region


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' PC and Sitios are shared so they need no report instance, and both return localized text
    ''' from the Idioma resources.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeExactitud
    End Function
    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function


    Private Sub Chart1_NeedDataSource(sender As Object, e As EventArgs) Handles Chart1.NeedDataSource
        Dim processingChart As Telerik.Reporting.Processing.Chart = DirectCast(sender, Telerik.Reporting.Processing.Chart)
        Dim instanceReportingReport As Telerik.Reporting.Processing.Report = processingChart.Report
        Dim IdEstudio = instanceReportingReport.Parameters("IdEstudio").ToString()
        Dim IdEmpresa = instanceReportingReport.Parameters("IdEmpresa").ToString()
        Dim IdEstudioArea As String = instanceReportingReport.Parameters("IdEstudioArea").ToString()

        Chart1.Legend.Appearance.Position.AlignedPosition = 512
        Chart1.Legend.Visible = False
        Dim _series As ChartSeries = New ChartSeries()
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        _series.Name = ""
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        _series.Type = 1
        _series.Appearance.FillStyle.MainColor = Color.LightBlue
        _series.Appearance.FillStyle.SecondColor = Color.Blue
        _series.Appearance.LabelAppearance.Position.AlignedPosition = 32
        _series.Appearance.TextAppearance.TextProperties.Color = Color.Black
        _series.Appearance.LabelAppearance.LabelLocation = 1

        Dim datos As New audDaoInformeAuditoria
        Dim dsDatos As DataSet
        dsDatos = datos.PromedioAgrupadoArea(CInt(IdEmpresa), CInt(IdEstudio), IdEstudioArea)
        ' Only the first table is read. Each row adds a bar value and an axis label in the same
        ' order, so item n lines up with label n.
        For Each row2 As DataRow In dsDatos.Tables(0).Rows
            _series.AddItem(row2("proPorcentajeCumplimiento"))

            Chart1.PlotArea.XAxis.AddItem(row2("idArea"))
        Next

        Dim cont As Integer = 0
        Dim dynamicColors As Color() = {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim dynamicColorsSecondary As Color() = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}
        ' Nine color pairs are cycled. Items one to nine use indices 0 to 8. The tenth item sees
        ' cont = 9, which resets it to 0, so it gets PaleGreen and MediumSeaGreen again.
        For Each PieSeriesItem As ChartSeriesItem In _series.Items

            If cont > 8 Then
                cont = 0
            End If
            PieSeriesItem.Appearance.FillStyle.MainColor = dynamicColors(cont)
            PieSeriesItem.Appearance.FillStyle.SecondColor = dynamicColorsSecondary(cont)
            cont += 1
        Next


        ' With auto scale off, the axis shows the idArea labels added in the loop.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = 0
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The series is attached only after all its items and colors are set.
        Chart1.Series.Add(_series)
    End Sub


End Class
