' Builds a Telerik report whose chart compares estimated and actual hours for each stage of an
' audit study. The report's NeedDataSource handler copies the IdEstudio, IdEmpresa and IdEtapa
' parameters into string fields. The chart's NeedDataSource handler then reads those fields,
' queries the audit-progress data and fills two bar series plus the X-axis labels. The chart
' handler relies on the report handler having run first; otherwise the fields are still Nothing.
' Shared functions supply localized captions from the resource file.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles

Partial Public Class ReporteGraficaEstadoAvanceAuditoriaparaSubReport
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Integer
    ''' <summary>
    ''' Study, company and stage identifiers kept as strings. The report handler sets them and the
    ''' chart query reads them.
    ''' </summary>
    Private Estudio As String
    Private Empresa As String
    Private Etapas As String

#Region "Datos"

    ''' <summary>
    ''' Localized caption lookups. Horasestimadas and Horasreales name the two series, so their text
    ''' appears in the legend.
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

#End Region


    Public Sub New()

        InitializeComponent()

    End Sub
    Protected Sub ObjetivosAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the runtime report instance, whose Parameters hold the values actually
        ' passed in. ToString gives the string form the query expects.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Estudio = processingReport.Parameters("IdEstudio").ToString
        Empresa = processingReport.Parameters("IdEmpresa").ToString
        Etapas = processingReport.Parameters("IdEtapa").ToString

    End Sub

    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource


        Dim daoAvanceAuditoria As audEjecutarAuditoria.audDaoAvanceAuditoria
        Chart1.Legend.Appearance.Position.AlignedPosition = 256 * 2

        Dim chartSerieone = New Telerik.Reporting.Charting.ChartSeries()
        Dim chartSerietwo = New Telerik.Reporting.Charting.ChartSeries()

        With Chart1.Legend
            .Visible = True
        End With

        chartSerieone.Type = ChartSeriesType.Bar
        ' Clearing the series and axis items keeps data from an earlier binding of the chart from
        ' piling up when it is bound again.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        chartSerieone.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        chartSerieone.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        chartSerieone.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Center
        chartSerieone.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        chartSerieone.Appearance.LabelAppearance.LabelLocation = Styles.StyleSeriesItemLabel.ItemLabelLocation.Auto
        chartSerieone.Name = Horasestimadas()
        chartSerieone.Appearance.LegendDisplayMode = ChartSeriesLegendDisplayMode.ShowAllItemsForSingleSeries
        chartSerieone.Appearance.PointMark.Visible = TriState.True

        chartSerietwo.Type = ChartSeriesType.Bar
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        chartSerietwo.Appearance.FillStyle.MainColor = System.Drawing.Color.AliceBlue
        chartSerietwo.Appearance.FillStyle.SecondColor = System.Drawing.Color.BlanchedAlmond
        chartSerietwo.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Center
        chartSerietwo.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        chartSerietwo.Appearance.LabelAppearance.LabelLocation = Styles.StyleSeriesItemLabel.ItemLabelLocation.Auto
        chartSerietwo.Name = Horasreales()
        chartSerietwo.Appearance.LegendDisplayMode = ChartSeriesLegendDisplayMode.ShowAllItemsForSingleSeries
        chartSerietwo.Appearance.PointMark.Visible = TriState.True

        daoAvanceAuditoria = New audEjecutarAuditoria.audDaoAvanceAuditoria
        ' The query takes company, study and stage in that order, which differs from the order the
        ' parameters were read.
        Dim dsAvance As DsAvanceAuditoria = daoAvanceAuditoria.ConsultarAvancedeAuditoria(Empresa, Estudio, Etapas)

        ' Each row adds one bar to each series and one axis label, so all three stay aligned by
        ' index. An empty table leaves both series and the axis without items.
        For Each Avance As DsAvanceAuditoria.TblAvanceAuditoriaRow In dsAvance.TblAvanceAuditoria
            chartSerieone.AddItem(Convert.ToDouble(Avance.horasestimadas))
            chartSerietwo.AddItem(Convert.ToDouble(Avance.horasReales))
            ' Right keeps the last two characters of idEtapa, so "ET03" becomes "03". A value
            ' shorter than two characters is kept whole.
            Chart1.PlotArea.XAxis.AddItem(Right(Avance.idEtapa, 2))
        Next


        ' With AutoScale off, the axis shows the labels added in the loop instead of generated
        ' numeric ticks.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.BottomRight
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.Show
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series are attached only after they are filled. Adding the estimated series first
        ' places it first in the chart.
        Chart1.Series.Add(chartSerieone)
        Chart1.Series.Add(chartSerietwo)


    End Sub
End Class
