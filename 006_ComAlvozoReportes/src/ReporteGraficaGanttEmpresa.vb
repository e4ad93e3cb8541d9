' Builds a Gantt report of candidate audit jobs for one company and fiscal year. When the chart
' asks for data, the handler clears earlier series and axis items and gets the jobs through the
' service locator, filtered by AnnoFiscal and IdEmpresa. It turns each row's start and end date
' strings into one horizontal bar on a date axis, with the job's id as the category label.
' AnnoFiscal and IdEmpresa must be set before the chart renders, because the handler reads them
' then. The shared functions return localized text from the Idioma resources.
Partial Public Class ReporteGraficaGanttEmpresa
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Read by the chart handler as the fiscal year for the service query, so it must be set before
    ''' rendering.
    ''' </summary>
    Private _annoFiscal As Integer
    ''' <summary>
    ''' Passed to the service as the company filter when the chart requests data.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _idTrabajo As Integer

    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdTrabajo() As Integer
        Get
            Return _idTrabajo
        End Get
        Set(ByVal value As Integer)
            _idTrabajo = value
        End Set
    End Property


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shared, so it can be called without a report instance, and returns the resource text for the
    ''' current UI culture.
    ''' </summary>
    Public Shared Function PO() As String
        Return My.Resources.Idioma.PorcentajeO

    End Function
    Public Shared Function Fechas() As String
        Return My.Resources.Idioma.Fechas

    End Function
    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria

    End Function

    ''' <summary>
    ''' Clearing Series and the X axis items first keeps a repeated data request from stacking new
    ''' bars and categories on top of the old ones.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()

        Dim chartSerie1 As New Telerik.Reporting.Charting.ChartSeries
        chartSerie1.Name = ""
        chartSerie1.Type = Telerik.Reporting.Charting.ChartSeriesType.Gantt
        chartSerie1.Appearance.BarWidthPercent = 10


        Dim chartSerie2 As New Telerik.Reporting.Charting.ChartSeries
        chartSerie2.Name = ""
        chartSerie2.Type = Telerik.Reporting.Charting.ChartSeriesType.Gantt

        Chart1.IntelligentLabelsEnabled = True


        ' OLE Automation dates are day counts in the tens of thousands, so a zero-based axis would
        ' crowd every bar into a thin strip at the far end.
        Chart1.PlotArea.YAxis.IsZeroBased = False
        Chart1.PlotArea.YAxis.Appearance.ValueFormat = Telerik.Reporting.Charting.Styles.ChartValueFormat.ShortDate
        Chart1.PlotArea.YAxis.Appearance.CustomFormat = "MMM-dd-yyyy"
        ' In horizontal orientation the Y axis, which carries the dates, is drawn across and the
        ' job categories run down the side.
        Chart1.SeriesOrientation = Telerik.Reporting.Charting.ChartSeriesOrientation.Horizontal

        Chart1.PlotArea.YAxis.Appearance.LabelAppearance.RotationAngle = 60

        chartSerie1.Appearance.LabelAppearance.Visible = False

        chartSerie2.Appearance.LabelAppearance.Visible = False

        Chart1.PlotArea.XAxis.LayoutMode = Telerik.Reporting.Charting.Styles.ChartAxisLayoutMode.Inside

        Dim servicioAuditoria As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servicioAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim tablaTrabajoAuditoria As LogicaNegocio.DsTrabajoAudCandidato = servicioAuditoria.ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(0, AnnoFiscal, Me.IdEmpresa)

        Dim nombreAbreviado As String
        Dim nombrePalabra As String
        Dim nombreCompleto As String
        Dim keywrds As String()


        Dim r As Integer

        For Each row As LogicaNegocio.DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In tablaTrabajoAuditoria.TblTrabajoAudCandidato
            Dim trabajoAuditoria As New Telerik.Reporting.Charting.ChartSeriesItem
            ' DateTime.Parse uses the current culture, so a date string in another format throws
            ' and stops the chart; YValue2 holds the bar start and YValue its end.
            trabajoAuditoria.YValue2 = DateTime.Parse(row.fechaInicio).ToOADate()
            trabajoAuditoria.YValue = DateTime.Parse(row.fechaFin).ToOADate()
            Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Text = ""
            chartSerie1.Items.Add(trabajoAuditoria)
            chartSerie1.DataLabelsColumn = row.fechaInicio
            chartSerie2.DataLabelsColumn = row.fechaFin


            Dim trabajoAuditoria2 As New Telerik.Reporting.Charting.ChartSeriesItem
            trabajoAuditoria2.YValue2 = DateTime.Parse(row.fechaFin).ToOADate()
            trabajoAuditoria2.YValue = DateTime.Parse(row.fechaInicio).ToOADate()
            chartSerie2.Items.Add(trabajoAuditoria)

            nombreAbreviado = ""

            nombreCompleto = row.nombreTrabajo
            keywrds = Split(nombreCompleto, " ")


            For r = 0 To keywrds.Length - 1

                If keywrds(r) <> "" Then
                    If r < 4 Then
                        If keywrds(r).Length > 4 Then
                            nombrePalabra = keywrds(r).Remove(4)

                            nombreAbreviado = nombreAbreviado & " " & nombrePalabra

                        End If

                    End If


                End If

            Next


            ' One category per row, added in the same order as the bars in chartSerie1, so each id
            ' sits beside its bar.
            Me.Chart1.PlotArea.XAxis.AddItem(row.idTrabajoAudCandidato)

        Next


        ' Without auto-scaling the axis shows only the categories added above.
        Chart1.PlotArea.XAxis.AutoScale = False

        Chart1.PlotArea.XAxis.Appearance.ValueFormat = Telerik.Reporting.Charting.Styles.ChartValueFormat.General

        Chart1.Series.Add(chartSerie1)

        ' The 30 percent bottom margin leaves room for the date labels rotated 60 degrees.
        Chart1.PlotArea.Appearance.Dimensions.Margins.Bottom = Telerik.Reporting.Charting.Styles.Unit.Percentage(30)


    End Sub

End Class
