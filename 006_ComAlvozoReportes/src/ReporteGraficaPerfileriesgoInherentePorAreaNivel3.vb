Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Gráfica de barras con el número de amenazas de un área organizacional y un nivel de riesgo inherente en cada rango de pérdida.
''' </summary>
Partial Public Class ReporteGraficaPerfileriesgoInherentePorAreaNivel3
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' No data is bound at report level; Chart1_NeedDataSource supplies the bars.
        Me.DataSource = Nothing
    End Sub

    Private _idEstudio As Integer
    ''' <summary>
    ''' Each of the IdEstudio, IdArea and IdNivel setters writes its report parameter before its
    ''' field. The handler queries only by the parameters, so setting all three before rendering
    ''' selects the data.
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

    Private _idArea As Integer
    Public Property IdArea() As Integer
        Get
            Return _idArea
        End Get
        Set(ByVal value As Integer)
            InicializarArea(value)
            _idArea = value
        End Set
    End Property

    Protected Sub InicializarArea(ByVal IdArea As Integer)
        Me.ReportParameters("IdArea").Value = IdArea
    End Sub

    Private _idNivel As Integer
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReportePerfilRiesgosInherentePorAreaNivel3
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    ''' <summary>
    ''' The three parameter values come from the report of the processing chart passed as sender,
    ''' and each is converted with CInt; text such as "3" becomes 3, while non-numeric text throws.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim IdEstudio As String = chart.Report.Parameters("IdEstudio").ToString()
        Dim IdArea As String = chart.Report.Parameters("IdArea").ToString()
        Dim IdNivel As String = chart.Report.Parameters("IdNivel").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' The service is called with IdEstudio, IdArea, IdNivel in that order, and one row comes
        ' back per loss range.
        Dim datos As DsRangoPerdidaEstudio = servicio.ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(CInt(IdEstudio), CInt(IdArea), CInt(IdNivel))

        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        ' Chart1 survives between renderings, so earlier series and axis items are cleared before
        ' the bars are rebuilt.
        Chart1.PlotArea.XAxis.Clear()

        Dim series As New Charting.ChartSeries
        series.Name = TotalAmenazas()
        series.Type = Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue

        ' Each loss-range row adds its totalAmenazas as a bar and its descripcionRango as the
        ' label at the same position. Rows (R1, 6) and (R2, 0) give bars 6 and 0 labeled R1 and
        ' R2.
        For Each row As DsRangoPerdidaEstudio.TblRangoPerdidaEstudioRow In datos.TblRangoPerdidaEstudio
            series.AddItem(CDbl(row.totalAmenazas))
            Chart1.PlotArea.XAxis.AddItem(row.descripcionRango)
        Next

        ' AutoScale is switched off so the axis shows the range descriptions added in the loop.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.Series.Add(series)
    End Sub

End Class
