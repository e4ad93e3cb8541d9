' Draws a chart comparing estimated and actual hours per audit stage for one company and study.
' Callers set IdEmpresa, IdEstudio and IdEtapa before the report renders, because the chart's
' NeedDataSource handler passes them to the data-access query. On each run the handler rebuilds
' both series and the X axis, adding one point to each series and one axis label for every
' returned row, so all three stay aligned by row position. The shared functions supply localized
' captions from the Idioma resources.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting


Partial Public Class ReporteGraficaEstadoAvanceAuditoria
    Inherits Telerik.Reporting.Report
    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    ''' <summary>
    ''' Kept as text and passed unchanged to the query; the axis labels come from each result row's
    ''' own stage code.
    ''' </summary>
    Private _idEtapa As String

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            _idEstudio = value
        End Set
    End Property

    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            _idEtapa = value
        End Set
    End Property

    Public Sub New()
        ' Required by telerik Reporting Designer
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shared, so no report instance is needed; My.Resources picks the text for the current UI
    ''' culture.
    ''' </summary>
    Public Shared Function Horas() As String
        Return My.Resources.Idioma.Horas
    End Function

    Public Shared Function Etapa() As String
        Return My.Resources.Idioma.etapa
    End Function

    Public Shared Function Horasestimadas() As String
        Return My.Resources.Idioma.horasestimadas
    End Function

    Public Shared Function Horasreales() As String
        Return My.Resources.Idioma.horasreales
    End Function

    Private Sub Chart1_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        Chart1.Legend.Appearance.Position.AlignedPosition = 512
        Chart1.Legend.Visible = True

        Dim dsAvanceAuditoria As Com.Alvozo.LogicaNegocio.DsAvanceAuditoria
        Dim daoAvanceAuditoria As audDaoAvanceAuditoria

        Dim series1 As New Telerik.Reporting.Charting.ChartSeries
        series1.Type = 1
        ' Clearing series and axis items first keeps a repeated data request from appending a
        ' second copy of the points and labels.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        series1.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        series1.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue


        series1.Appearance.LabelAppearance.Position.AlignedPosition = 1
        series1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        series1.Appearance.LabelAppearance.LabelLocation = 0
        ' The localized caption is the legend entry, since the legend is made visible above.
        series1.Name = Horasestimadas()
        series1.Appearance.LegendDisplayMode = 1

        series1.Appearance.PointMark.Visible = True
        Dim series2 As New Telerik.Reporting.Charting.ChartSeries
        series2.Type = 1
        series2.Appearance.FillStyle.MainColor = System.Drawing.Color.AliceBlue
        series2.Appearance.FillStyle.SecondColor = System.Drawing.Color.BlanchedAlmond
        series2.Appearance.LabelAppearance.Position.AlignedPosition = 1
        series2.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        series2.Appearance.LabelAppearance.LabelLocation = 0
        series2.Name = Horasreales()
        series2.Appearance.LegendDisplayMode = 1

        series2.Appearance.PointMark.Visible = True
        Dim val = IdEtapa
        daoAvanceAuditoria = New audDaoAvanceAuditoria
        ' Each row of TblAvanceAuditoria becomes one stage on the chart; an empty table leaves
        ' both series without points.
        dsAvanceAuditoria = daoAvanceAuditoria.ConsultarAvancedeAuditoria(IdEmpresa, IdEstudio, val)
        For Each filaAvance As Com.Alvozo.LogicaNegocio.DsAvanceAuditoria.TblAvanceAuditoriaRow In dsAvanceAuditoria.TblAvanceAuditoria
            series1.AddItem(Convert.ToDouble(filaAvance.horasestimadas))
            series2.AddItem(Convert.ToDouble(filaAvance.horasReales))

            ' Only the last two characters of the row's stage code label the axis, so "ET05" shows
            ' as "05".
            Chart1.PlotArea.XAxis.AddItem(Microsoft.VisualBasic.Strings.Right(filaAvance.idEtapa, 2))
        Next

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = 32

        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False


        Chart1.PlotArea.XAxis.Visible = Charting.Styles.ChartAxisVisibility.True

        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series are attached only after they are filled, and estimated hours is the first
        ' series.
        Chart1.Series.Add(series1)
        Chart1.Series.Add(series2)
    End Sub


End Class
