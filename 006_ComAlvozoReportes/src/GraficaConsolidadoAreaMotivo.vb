' Draws a Telerik bar chart that shows, for each idMotivoIoNC value, its Veces count as a
' percentage of the sum of all Veces. Callers set the Id properties, and each setter copies the
' value into the matching report parameter. When Chart1 asks for data at render time, the handler
' reads the study and area back from those parameters, queries the data-access object and fills
' the porcentaje column. It then builds one bar series, giving its bars cycling color pairs. The
' three shared functions return localized resource text.
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports System.Drawing

Partial Public Class GraficaConsolidadoAreaMotivo
    Inherits Telerik.Reporting.Report

#Region "Propiedades"

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field because the chart handler reads the
            ' parameter, not the field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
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
        ReportParameters("IdEstudio").Value = IdEstudio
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
        ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    ''' <summary>
    ''' Unlike the other Ids, this one is a String and goes into its parameter unconverted.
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
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
#End Region
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The value is returned by assigning to the function name.
    ''' </summary>
    Public Shared Function PC() As String
        PC = My.Resources.Idioma.PorcentajeExactitud
    End Function

    Public Shared Function Sitios() As String
        Sitios = My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Trabajo() As String
        Trabajo = My.Resources.Idioma.TrabajoAuditoria
    End Function

    ''' <summary>
    ''' Parameters come from the processing report passed as sender, so the values are the ones in
    ''' effect for this render.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim processingReport As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim reportItem As Telerik.Reporting.Processing.Report = processingReport.Report
        Dim strIdEstudio As String
        Dim strIdEstudioArea As String
        Dim strIdEtapa As String

        strIdEstudio = reportItem.Parameters("IdEstudio").ToString()
        strIdEtapa = reportItem.Parameters("IdEtapa").ToString()
        strIdEstudioArea = reportItem.Parameters("IdEstudioArea").ToString()

        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        Me.Chart1.Legend.Visible = False

        Dim ChartSeries As New Telerik.Reporting.Charting.ChartSeries

        ' Both the series list and the X-axis labels are emptied before anything is added, so a
        ' repeat render does not pile up old bars or labels.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        ChartSeries.Name = ""

        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        ChartSeries.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        ChartSeries.Appearance.FillStyle.MainColor = Color.LightBlue
        ChartSeries.Appearance.FillStyle.SecondColor = Color.Blue
        ChartSeries.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomRight
        ChartSeries.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ChartSeries.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.OutsideEnd

        Dim objDaoCuestionario As New AccesoDatosImpl.audEtapaSiete.audDaoCuestionario
        Dim dtDatos As DataSet
        ' The study Id is converted to Integer, while the area Id is passed as the parameter's
        ' string text, with empty strings for the other two arguments.
        dtDatos = objDaoCuestionario.CantidadMotivos(CInt(strIdEstudio), "", strIdEstudioArea, "")

        Dim total As Integer = 0
        Dim n As Integer = 0

        ' Compute returns DBNull when the table has no rows, leaving total at 0 and the loop below
        ' with nothing to do.
        Dim sumaVeces As Object = dtDatos.Tables(0).Compute("sum(Veces)", "")
        If Not IsDBNull(sumaVeces) Then total = total + CInt(sumaVeces.ToString())

        For Each row As DataRow In dtDatos.Tables(0).Rows
            ' Example: Veces values of 3 and 1 give total 4, so the rows get 75.00 and 25.00.
            ' Format rounds to two decimals and CDec turns the text back into a number. The
            ' porcentaje column must already exist in the returned table.
            row("porcentaje") = CDec(Format((row("Veces") * 100) / total, "#,##0.00"))

            ChartSeries.AddItem(row("porcentaje"))
            ' X-axis labels are added in the same order as the series items, so bar i is labelled
            ' with row i's idMotivoIoNC.
            Me.Chart1.PlotArea.XAxis.AddItem(row("idMotivoIoNC"))

        Next

        Dim seriesItemCounter As Integer = 0
        Dim arr() As Color = {Color.PaleGreen, Color.LightYellow, _
            Color.LightBlue, Color.OrangeRed, _
            Color.Plum, Color.Lavender, _
            Color.Beige, Color.GhostWhite, _
            Color.SeaGreen}

        Dim arrSecond() As Color = {Color.MediumSeaGreen, Color.Yellow, _
                       Color.DodgerBlue, Color.Orange, _
                       Color.Orchid, Color.Gray, _
                       Color.Khaki, Color.CadetBlue, _
                       Color.LightSeaGreen}
        Dim seriesItem As Telerik.Reporting.Charting.ChartSeriesItem

        For Each seriesItem In ChartSeries.Items
            ' There are nine color pairs, so the index wraps after 8. The tenth bar reuses the
            ' first pair.
            If seriesItemCounter > 8 Then
                seriesItemCounter = 0
            End If
            seriesItem.Appearance.FillStyle.MainColor = arr(seriesItemCounter)
            seriesItem.Appearance.FillStyle.SecondColor = arrSecond(seriesItemCounter)
            seriesItemCounter = seriesItemCounter + 1
        Next

        ' Label placement is manual: no aligned position, a fixed Y offset of 5 and no rotation.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        With Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position
            .AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
            .Auto = False
            .Y = 5
        End With
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True

        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black

        ' The series is attached only after all its items and colors are set, into the list that
        ' was cleared earlier.
        Me.Chart1.Series.Add(ChartSeries)

    End Sub

End Class
