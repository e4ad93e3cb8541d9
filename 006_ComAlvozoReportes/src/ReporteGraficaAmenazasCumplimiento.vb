' Builds a pie chart of control-compliance percentages per threat for one study, site and stage.
' Callers set IdEstudio and IdEtapa, which also write their values into the report parameters of
' the same name, and IdSitioseleccionado, which is kept only in its field. When Chart1 asks for
' data, its handler reads these three values, runs the data-access query and turns each returned
' row into a pie slice with the threat id as its axis label. The shared functions return texts
' from the Idioma resources.
Imports System.Drawing

Partial Public Class ReporteGraficaAmenazasCumplimiento
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The value is pushed into the "IdEstudio" report parameter as well as stored in the
            ' field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Private _idSitioSeleccionado As Integer
    ''' <summary>
    ''' Unlike IdEstudio and IdEtapa, this setter writes no report parameter; the site value reaches
    ''' only the chart query, and it stays 0 if never set.
    ''' </summary>
    Public Property IdSitioseleccionado() As Integer
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As Integer)
            _idSitioSeleccionado = value
        End Set
    End Property
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Each of these shared functions returns a string from the Idioma resources, which
    ''' My.Resources looks up for the current UI culture.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeCumpliControles
    End Function
    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.Amenazas
    End Function
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function
    ''' <summary>
    ''' Rebuilds the chart on every call: series and axis items are cleared first, so slices from an
    ''' earlier render do not pile up.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        Chart1.Legend.Visible = False
        Dim Series1 As New Telerik.Reporting.Charting.ChartSeries()
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        Series1.Name = ""
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        Series1.Type = Telerik.Reporting.Charting.ChartSeriesType.Pie
        Series1.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        Series1.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        Series1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomRight
        Series1.Appearance.TextAppearance.TextProperties.Color = Color.Black
        Series1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Outside
        Dim audDao As AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        audDao = New AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim etapa As String
        etapa = IdEtapa
        ' The query uses whatever the three properties hold when the chart requests its data.
        Dim result As DataSet = audDao.AmenazasporSitio(IdEstudio, IdSitioseleccionado, etapa)

        Dim r As System.Data.DataRow
        ' Only the first table is read. The slice and its axis label are added in the same pass,
        ' so the n-th label belongs to the n-th slice. An empty table gives a pie with no slices.
        For Each r In result.Tables(0).Rows
            Series1.AddItem(r("porcentajecumplimiento"))
            Chart1.PlotArea.XAxis.AddItem(r("idAmenaza"))
        Next

        Dim cont As Integer = 0
        Dim colorArray1 As Color() = New Color() {Drawing.Color.PaleGreen, Drawing.Color.LightYellow, Drawing.Color.LightBlue, _
        Drawing.Color.OrangeRed, Drawing.Color.Plum, Drawing.Color.Lavender, Drawing.Color.Beige, Drawing.Color.GhostWhite, Drawing.Color.SeaGreen}
        Dim colorArray2 As Color() = New Color() {Drawing.Color.MediumSeaGreen, Drawing.Color.Yellow, Drawing.Color.DodgerBlue, Drawing.Color.Orange, _
        Drawing.Color.Orchid, Drawing.Color.Gray, Drawing.Color.Khaki, Drawing.Color.CadetBlue, Drawing.Color.LightSeaGreen}
        Dim serieitem As Telerik.Reporting.Charting.ChartSeriesItem
        ' Slices take their main and second colors from the same index of the two nine-color
        ' arrays. The counter wraps after index 8, so the tenth slice reuses PaleGreen and
        ' MediumSeaGreen.
        For Each serieitem In Series1.Items
            If (cont > 8) Then
                cont = 0
            End If
            serieitem.Appearance.FillStyle.MainColor = colorArray1(cont)
            serieitem.Appearance.FillStyle.SecondColor = colorArray2(cont)
            cont = cont + 1
        Next
        ' Automatic label placement is switched off, so axis labels sit at a fixed Y offset of 5
        ' with no rotation.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is attached only after all its items and colors are set.
        Chart1.Series.Add(Series1)
    End Sub
End Class
