' Builds a bar chart of recommendation percentages per attention state for a Telerik report. The
' study id, responsibility type and follow-up type are set through properties whose setters copy
' each value into the report parameter of the same name. When the chart asks for data, its handler
' reads those parameters back from the processing report and passes them to the data-access query.
' It then turns each returned row into one bar and one X-axis label, and colours the bars from two
' fixed palettes.
Imports System.Drawing
Imports Telerik.Reporting

Partial Public Class ReporteGraficaPorcentajesEstadoImplantacion
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub

    'Esta funcion retorna el valor "Porcentaje"
    Public Shared Function PM() As String

        ' The text comes from the localized resource class, so it follows the current UI culture.
        Return My.Resources.Idioma.Porcentaje

    End Function

    Public Shared Function EstadoRecomendaciones() As String

        Return My.Resources.Idioma.EstadoRecomendaciones

    End Function


    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so the chart query sees the new
            ' study id even if only the parameter is read later.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property

    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    Private _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub


    ''' <summary>
    ''' Runs each time the chart needs data; it rebuilds the series and axis items from scratch, so
    ''' repeated renders do not stack old bars.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        ' Locate the chart

        Dim chart As Telerik.Reporting.Processing.Chart =
            CType(sender, Telerik.Reporting.Processing.Chart)
        With chart.Report

            ' Values are taken from the processing report's parameters rather than from the
            ' backing fields, so only what reached ReportParameters affects the query.
            Dim idEstudio As String = .Parameters("IdEstudio").ToString
            Dim TipoResponsabilidad As String = .Parameters("TipoResponsabilidad").ToString
            Dim TipoSeguimiento As String = .Parameters("TipoSeguimiento").ToString

            Chart1.Legend.Appearance.Position.AlignedPosition = 512
            Chart1.Legend.Visible = False

            Dim series As New Charting.ChartSeries

            ' Clearing before adding keeps earlier series and labels from mixing with this
            ' render's rows.
            Chart1.Series.Clear()
            Chart1.PlotArea.XAxis.Clear()

            series.Name = ""
            Chart1.Series.Clear()
            Chart1.PlotArea.XAxis.Clear()
            series.Type = Charting.ChartSeriesType.Bar

            series.Appearance.FillStyle.MainColor = Color.LightBlue
            series.Appearance.FillStyle.SecondColor = Color.Blue
            series.Appearance.LabelAppearance.Position.AlignedPosition = 32
            series.Appearance.TextAppearance.TextProperties.Color = Color.Black
            series.Appearance.LabelAppearance.LabelLocation = Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside


            Dim objData As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
            ' The result must have at least one table whose rows carry the columns "porcentaje"
            ' and "EstadoAtencion".
            Dim Data = objData.ReporteGraficaEstadisticaEstadoRecomendaciones(idEstudio, TipoResponsabilidad, TipoSeguimiento)

            For Each row As DataRow In Data.Tables(0).Rows
                ' Formatting with two decimals and converting back stores the rounded value, e.g.
                ' 33.3333 becomes 33.33 before it is plotted.
                row("porcentaje") = CDec(Format(row("porcentaje"), "#,##0.00"))
                series.AddItem(row("porcentaje"))
                ' Each bar and its label are added in the same row order, so bar i lines up with
                ' state label i.
                Chart1.PlotArea.XAxis.AddItem(row("EstadoAtencion"))
            Next

            Dim iColor As Integer = 0

            Dim ArregloColores1() As Color = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed _
        , Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}

            Dim ArregloColores2() As Color = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange _
           , Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

            ' The nine colours are cycled by index: the tenth bar resets iColor to 0 and reuses
            ' the first pair. Both arrays must keep the same length, since one index is used for
            ' both.
            For Each Item As Telerik.Reporting.Charting.ChartSeriesItem In series.Items

                'Cambiar Colores a cada barra
                If iColor > 8 Then
                    iColor = 0
                End If
                Item.Appearance.FillStyle.MainColor = ArregloColores1(iColor)
                Item.Appearance.FillStyle.SecondColor = ArregloColores2(iColor)

                iColor = iColor + 1

            Next

            Chart1.PlotArea.XAxis.AutoScale = False
            Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = 0
            Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
            Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
            Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
            Chart1.PlotArea.XAxis.AutoScale = False
            Chart1.PlotArea.XAxis.Visible = Charting.Styles.ChartAxisVisibility.[True]
            Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
            ' The series is attached only after every item has its colour, so the chart draws the
            ' per-bar colours instead of the series default.
            Chart1.Series.Add(series)

        End With
    End Sub

End Class
