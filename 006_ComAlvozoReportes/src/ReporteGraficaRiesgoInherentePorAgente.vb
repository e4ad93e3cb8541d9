Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Gráfica de barras con el riesgo inherente más alto de las amenazas de cada agente generador del estudio.
''' </summary>
Partial Public Class ReporteGraficaRiesgoInherentePorAgente
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Both shared functions return Idioma resource texts resolved at call time, so they follow the
    ''' current UI culture.
    ''' </summary>
    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function Agentes() As String
        Return My.Resources.Idioma.Agentes
    End Function

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Writes the IdEstudio report parameter, which is what the chart handler reads. The
            ' field only serves the getter.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Una barra por fila, con su rótulo en el eje X en el mismo orden.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart =
            CType(sender, Telerik.Reporting.Processing.Chart)
        ' The With block reads parameters from the processing report that raised the event.
        With chart.Report
            Dim idEstudio As String = .Parameters("IdEstudio").ToString

            Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
            ' The study id goes through CInt, so a non-numeric parameter throws before the service
            ' is called.
            Dim datos As DsEstudioAmenazaAgente = servicio.ConsultarRiesgoInherentePorAgenteGenerador(CInt(idEstudio))

            Chart1.Legend.Visible = False
            ' Clearing first stops a repeated NeedDataSource call from stacking extra bars and
            ' labels.
            Chart1.Series.Clear()
            Chart1.PlotArea.XAxis.Clear()

            Dim series As New Charting.ChartSeries
            series.Name = RiesgoInherente()
            series.Type = Charting.ChartSeriesType.Bar
            series.Appearance.FillStyle.MainColor = Color.LightBlue
            series.Appearance.FillStyle.SecondColor = Color.Blue

            ' Only the first table of the typed DataSet is read, using untyped column access by
            ' name.
            For Each row As DataRow In datos.Tables(0).Rows
                ' A DBNull RiesgoInherente makes CDbl throw InvalidCastException, so every row
                ' needs a value.
                series.AddItem(CDbl(row("RiesgoInherente")))
                Chart1.PlotArea.XAxis.AddItem(CStr(row("nombreAgente")))
            Next

            ' Auto scale off keeps the agent names on the axis.
            Chart1.PlotArea.XAxis.AutoScale = False
            Chart1.Series.Add(series)
        End With
    End Sub

End Class
