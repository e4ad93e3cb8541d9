Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Gráfica de barras con el número de amenazas de una categoría de riesgo y un nivel de riesgo inherente en cada rango de pérdida.
''' </summary>
Partial Public Class ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel3
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Builds the report layout; the chart's data is loaded later in Chart1_NeedDataSource.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Amenazas returns the TotalAmenazas resource text, and the handler uses it as the series
    ''' name.
    ''' </summary>
    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    Public Shared Function RangosPerdida() As String
        Return My.Resources.Idioma.RangoPerdida
    End Function

    Private _idEstudio As Integer
    ''' <summary>
    ''' The setter stores the value in the IdEstudio report parameter, which the handler reads, and
    ''' then in the field that the getter returns.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idCategoriaRiesgo As Integer
    ''' <summary>
    ''' Same pattern for IdCategoriaRiesgo: the report parameter is what the handler queries by.
    ''' </summary>
    Public Property IdCategoriaRiesgo() As Integer
        Get
            Return _idCategoriaRiesgo
        End Get
        Set(ByVal value As Integer)
            InicializarCategoriaRiesgo(value)
            _idCategoriaRiesgo = value
        End Set
    End Property

    Protected Sub InicializarCategoriaRiesgo(ByVal IdCategoriaRiesgo As Integer)
        Me.ReportParameters("IdCategoriaRiesgo").Value = IdCategoriaRiesgo
    End Sub

    Private _idNivel As Integer
    ''' <summary>
    ''' Same pattern for IdNivel, the third value passed to the service.
    ''' </summary>
    Public Property IdNivel() As Integer
        Get
            Return _idNivel
        End Get
        Set(ByVal value As Integer)
            InicializarNivel(value)
            _idNivel = value
        End Set
    End Property

    Protected Sub InicializarNivel(ByVal IdNivel As Integer)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub

    ''' <summary>
    ''' Una barra por rango de pérdida, con su rótulo en el eje X en el mismo orden.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart =
            CType(sender, Telerik.Reporting.Processing.Chart)
        ' Within the With block, .Parameters holds the current rendering's values; each one is
        ' converted with CInt, so a non-numeric value throws before the query runs.
        With chart.Report
            Dim idEstudio As String = .Parameters("IdEstudio").ToString
            Dim idCategoriaRiesgo As String = .Parameters("IdCategoriaRiesgo").ToString
            Dim idNivel As String = .Parameters("IdNivel").ToString

            Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
            ' The service is obtained through LocalizadorServicios and called with idEstudio,
            ' idCategoriaRiesgo, idNivel in that order.
            Dim datos As DsRangoPerdidaEstudio = servicio.ConsultarDistribucionAmenazasEnRangosDePerdida(CInt(idEstudio), CInt(idCategoriaRiesgo), CInt(idNivel))

            Chart1.Legend.Visible = False
            Chart1.Series.Clear()
            ' Chart1 is reused from one rendering to the next, so its previous series and axis
            ' labels are cleared first.
            Chart1.PlotArea.XAxis.Clear()

            Dim series As New Charting.ChartSeries
            series.Name = Amenazas()
            series.Type = Charting.ChartSeriesType.Bar
            series.Appearance.FillStyle.MainColor = Color.LightBlue
            series.Appearance.FillStyle.SecondColor = Color.Blue

            ' For example, rows (R1, 3) and (R2, 11) produce bars of 3 and 11 labeled R1 and R2.
            For Each row As DsRangoPerdidaEstudio.TblRangoPerdidaEstudioRow In datos.TblRangoPerdidaEstudio
                series.AddItem(CDbl(row.totalAmenazas))
                Chart1.PlotArea.XAxis.AddItem(row.descripcionRango)
            Next

            ' AutoScale off lets the range descriptions replace automatic numeric ticks on the X
            ' axis.
            Chart1.PlotArea.XAxis.AutoScale = False
            Chart1.Series.Add(series)
        End With
    End Sub

End Class
