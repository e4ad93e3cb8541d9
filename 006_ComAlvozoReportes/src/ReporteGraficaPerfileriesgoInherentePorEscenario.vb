Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Gráfica de barras con el riesgo inherente de cada escenario de riesgo del estudio.
''' </summary>
Partial Public Class ReporteGraficaPerfileriesgoInherentePorEscenario
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Clears whatever data source InitializeComponent left on the report. The chart gets its
        ' rows from Chart1_NeedDataSource instead.
        Me.DataSource = Nothing
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field. Chart1_NeedDataSource reads the
            ' parameter, not _idEstudio.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReportePerfilRiesgosInherentePorEscenario
    End Function

    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        ' The value comes back as text and CInt converts it, so a non-numeric parameter throws
        ' before the service is queried.
        Dim IdEstudio As String = chart.Report.Parameters("IdEstudio").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim datos As DsEstudioAmenazaEscenario = servicio.ConsultarRiesgoInherentePorEscenario(CInt(IdEstudio))

        Chart1.Legend.Visible = False
        ' Clearing first keeps a repeated NeedDataSource call from stacking a second set of bars
        ' and labels onto the first.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        Dim series As New Charting.ChartSeries
        series.Name = RiesgoInherente()
        series.Type = Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue

        ' Un escenario sin riesgo inherente calculado no tiene barra.
        For Each row As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow In datos.TblEstudioAmenazaEscenario
            If Not row.IsRiesgoInherenteNull Then
                ' The bar and its label are added as a pair, so the i-th label names the i-th bar.
                ' Three rows with the middle one null give two bars, labelled with the first and
                ' third descriptions.
                series.AddItem(CDbl(row.RiesgoInherente))
                Chart1.PlotArea.XAxis.AddItem(row.descripcionEscenario)
            End If
        Next

        ' With auto scale off, the X axis shows the labels added above rather than labels it
        ' generates itself.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.Series.Add(series)
    End Sub

End Class
