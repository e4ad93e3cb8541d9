' Defines a Telerik report whose public properties mirror its report parameters and whose pie
' chart is filled at run time with the percentage share of each motive. Setting a property writes
' the report parameter first and then the backing field. When the chart asks for data, the handler
' reads those parameters from the processing instance and queries the data-access object. It then
' turns each row's count into a percentage and adds one colored slice and one axis label per row.
Imports Com.Alvozo.AccesoDatosImpl
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles
Imports System.Drawing
Partial Public Class GraficaEvaluacionAreaMotivo
    Inherits Telerik.Reporting.Report

#Region "Parametros Del Reporte"


    Private _idEmpresa As Integer
    ''' <summary>
    ''' The getter returns only the backing field, so a value assigned directly to the report
    ''' parameter elsewhere is not seen here. The same pattern is used for every parameter property
    ''' below.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property


    ''' <summary>
    ''' A parameter with this exact name must be defined on the report for the assignment to
    ''' succeed.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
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

    Private _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property

    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub


    ''' <summary>
    ''' This identifier is a String, unlike the integer identifiers above, and its report parameter
    ''' receives text.
    ''' </summary>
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

#End Region

    Public Sub New()

        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()


    End Sub
    ''' <summary>
    ''' These shared functions return localized text from the Idioma resource, so the labels follow
    ''' the resource culture.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function
    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.NoConformidad
    End Function
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    ''' <summary>
    ''' The handler reads parameter values from the processing report rather than from the
    ''' properties, so it uses whatever values the report was rendered with.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim instanceReport = processingReport.Report
        Dim idEstudio As String = instanceReport.Parameters("IdEstudio").ToString
        Dim IdEtapa As String = instanceReport.Parameters("IdEtapa").ToString
        Dim IdEstudioArea As String = instanceReport.Parameters("IdEstudioArea").ToString


        Chart1.Legend.Appearance.Position.AlignedPosition = Styles.AlignedPositions.Right
        Chart1.Legend.Visible = False


        Dim series1 As New Telerik.Reporting.Charting.ChartSeries

        ' Clearing the series and axis items first keeps slices from an earlier rendering from
        ' being added twice.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        series1.Name = ""
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        series1.Type = ChartSeriesType.Pie

        series1.Appearance.FillStyle.MainColor = Color.LightBlue
        series1.Appearance.FillStyle.SecondColor = Color.Blue


        series1.Appearance.LabelAppearance.Position.AlignedPosition = Styles.AlignedPositions.Center
        series1.Appearance.TextAppearance.TextProperties.Color = Color.Black

        series1.Appearance.LabelAppearance.LabelLocation = StyleSeriesItemLabel.ItemLabelLocation.Best


        Dim motivos As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoCuestionario
        Dim tabla As System.Data.DataSet


        ' A nonzero area selects the per-area count query. Otherwise the summary for the whole
        ' study is used; for example, an area of "0" takes the summary path.
        If IdEstudioArea <> 0 Then
            tabla = motivos.CantidadMotivos(idEstudio, String.Empty, IdEstudioArea, String.Empty)
        Else
            tabla = motivos.ResumenCantidadMotivos(idEstudio)
        End If
        Dim Total As Integer = 0
        Dim Entra As Integer = 0
        ' Compute sums Veces over every row. An empty table yields DBNull, which leaves Total at
        ' 0.
        Dim SumaVeces As Object = tabla.Tables(0).Compute("sum(Veces)", "")
        If Not IsDBNull(SumaVeces) Then Total = Total + CInt(SumaVeces.ToString)
        For Each row As System.Data.DataRow In tabla.Tables(0).Rows
            ' Example: Veces 3 out of a Total of 12 gives 3*100/12 = 25, formatted as "25.00" and
            ' stored as 25.00D. The dataset must already contain a porcentaje column to receive
            ' the value.
            row.Item("porcentaje") = CDec(Format(row("Veces") * 100 / Total, "#,##0.00"))
            series1.AddItem(row.Item("porcentaje"))
            ' Axis items are added in the same row order as the series items, so each label lines
            ' up with its slice.
            Chart1.PlotArea.XAxis.AddItem(row.Item("idMotivoIoNC"))
        Next
        Dim sw As Integer = 0
        Dim ColorTexto() As System.Drawing.Color = {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim ColorFondo() As System.Drawing.Color = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        ' The nine color pairs are cycled, so the tenth slice reuses the first pair because sw is
        ' reset once it passes 8.
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In series1.Items
            If sw > 8 Then
                sw = 0
            End If
            item.Appearance.FillStyle.MainColor = ColorTexto(sw)
            item.Appearance.FillStyle.SecondColor = ColorFondo(sw)
            sw += 1
        Next

        ' Turning off autoscale makes the axis show the items added manually above.
        Chart1.PlotArea.XAxis.AutoScale = False

        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True

        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The series is attached only after it has been fully built and colored.
        Chart1.Series.Add(series1)
    End Sub
End Class
