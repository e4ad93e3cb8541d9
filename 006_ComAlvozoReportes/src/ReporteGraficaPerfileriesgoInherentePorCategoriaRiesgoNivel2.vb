Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Gráfica de barras con el número de amenazas de una categoría de riesgo en cada nivel de riesgo inherente.
''' </summary>
Partial Public Class ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel2
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' The report carries no data itself; Chart1_NeedDataSource supplies the bars.
        Me.DataSource = Nothing
    End Sub

    Private _idEstudio As Integer
    ''' <summary>
    ''' The setter writes the IdEstudio report parameter before the field, and the handler reads
    ''' that parameter; IdCategoriaRiesgo below follows the same rule with its own parameter.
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReportePerfilRiesgosInherentePorCategoriaRiesgoNivel2
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    ''' <summary>
    ''' The MuyAlto, Alto and Aceptable resource texts become the axis labels for idNivel 1, 2 and 3
    ''' in the handler.
    ''' </summary>
    Public Shared Function MuyAlto() As String
        Return My.Resources.Idioma.MuyAlto
    End Function

    Public Shared Function Alto() As String
        Return My.Resources.Idioma.Alto
    End Function

    Public Shared Function Aceptable() As String
        Return My.Resources.Idioma.Aceptable
    End Function

    ''' <summary>
    ''' Reads IdEstudio and IdCategoriaRiesgo from the processing chart's report and converts each
    ''' with CInt, which throws on non-numeric text.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim IdEstudio As String = chart.Report.Parameters("IdEstudio").ToString()
        Dim IdCategoriaRiesgo As String = chart.Report.Parameters("IdCategoriaRiesgo").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' The service from LocalizadorServicios is queried with IdEstudio, IdCategoriaRiesgo in
        ' that order.
        Dim datos As DsRiesgoAmenazaEstudio = servicio.ConsultarNivelRiesgoInherentePorCategoriaRiesgo(CInt(IdEstudio), CInt(IdCategoriaRiesgo))

        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        ' The chart object keeps its series and axis items between renderings, so both are emptied
        ' before the bars are added again.
        Chart1.PlotArea.XAxis.Clear()

        Dim series As New Charting.ChartSeries
        series.Name = TotalAmenazas()
        series.Type = Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue

        ' Una barra por nivel de riesgo inherente: 1 muy alto, 2 alto, 3 aceptable.
        For Each row As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow In datos.TblRiesgoAmenazaEstudio
            ' nivelRiesgo is the height of the bar, and idNivel selects its label. A row with
            ' idNivel 1 and nivelRiesgo 9 gives a bar of 9 labeled with MuyAlto().
            series.AddItem(CDbl(row.nivelRiesgo))
            Select Case row.idNivel
                Case 1
                    Chart1.PlotArea.XAxis.AddItem(MuyAlto())
                Case 2
                    Chart1.PlotArea.XAxis.AddItem(Alto())
                Case 3
                    Chart1.PlotArea.XAxis.AddItem(Aceptable())
            End Select
        Next

        ' Turning AutoScale off makes the axis show the level names instead of numeric ticks.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.Series.Add(series)
    End Sub

End Class
