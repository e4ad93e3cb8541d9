' Builds a bar chart showing how often each nonconformity motive occurs, as a percentage, for one
' study and site. The IdEstudio and idSitioSeleccionado setters copy their values into report
' parameters of the same names. When the chart needs data, the NeedDataSource handler reads those
' parameters back and queries motive counts through audDaoCuestionario. It then turns each count
' into a whole percentage and draws one colored bar per motive.
Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports System.Drawing.Imaging
Imports Telerik.Reporting.Charting.Styles
Imports Telerik.Reporting.Charting
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete

Partial Public Class GraficaEvaluacionPorMotivo
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Int32
    Private _idEstudio As Int32
    Private _idEtapa As String
    Private _idSitioSeleccionado As Int32

    Public Property IdEmpresa() As Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Int32)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Int32)
            ' The report parameter is set before the field, so a value assigned here reaches the
            ' chart handler, which reads only the parameter.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            _idEtapa = value
        End Set
    End Property

    Public Property idSitioSeleccionado() As Int32
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As Int32)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal IdSitio As Int32)
        Me.ReportParameters("idSitioSeleccionado").Value = IdSitio
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Returns localized text from the Idioma resources, so the current UI culture picks the
    ''' language.
    ''' </summary>
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function

    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.NoConformidad
    End Function

    ''' <summary>
    ''' Runs each time the chart is processed. It rebuilds the series and axis from scratch, so
    ''' earlier renders leave no stale bars.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim elementProcessing As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport As Telerik.Reporting.Processing.Report = elementProcessing.Report
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        Me.Chart1.Legend.Visible = False

        Dim serieX As New ChartSeries
        ' Clearing both series and axis items here means an empty result leaves the chart with no
        ' bars at all.
        Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        serieX.Name = ""
        serieX.Type = ChartSeriesType.Bar
        serieX.Appearance.FillStyle.MainColor = Color.LightBlue
        serieX.Appearance.FillStyle.SecondColor = Color.Blue
        serieX.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.TopRight
        serieX.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieX.Appearance.LabelAppearance.LabelLocation = StyleSeriesItemLabel.ItemLabelLocation.Inside

        ' Reads the parameters from the processing report, which holds the values in effect at
        ' render time.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idSitio As String = processingReport.Parameters("idSitioSeleccionado").ToString()

        Dim dal = New audDaoCuestionario
        Dim distinctmotive = dal.CantidadMotivos(CInt(IdEstudio), idSitio, "", "")
        ' With no motive rows there is nothing to chart, so the handler returns before adding a
        ' series.
        If distinctmotive.Tables(0).Rows.Count() = 0 Then
            Exit Sub
        End If

        Dim totalveces = CInt(distinctmotive.Tables(0).Compute("SUM(Veces)", "").ToString())
        For Each row As DataRow In distinctmotive.Tables(0).Rows
            ' Each count becomes a share of the total, formatted to two decimals and then
            ' converted with CInt, which rounds halves to even. For example, 1 of 8 gives 12.5,
            ' then "12.50", then 12, while 3 of 8 gives 37.5 and then 38. The bars can therefore
            ' sum to slightly more or less than 100.
            row.Item("porcentaje") = CInt(Format((row("Veces") * 100) / totalveces, "#,##0.00"))
        Next
        For Each row As DataRow In distinctmotive.Tables(0).Rows
            serieX.AddItem(row.Item("porcentaje"))
            ' Bars and axis labels are added in the same order, so each bar lines up with its
            ' motive id.
            Me.Chart1.PlotArea.XAxis.AddItem(row.Item("idMotivoIoNC"))
        Next

        Dim indice = 0
        Dim mianColor As Color() = {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim secondColor As Color() = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}
        ' Colors cycle through the nine palette pairs. The tenth bar gets index 0 again.
        For Each item As ChartSeriesItem In serieX.Items
            If indice > 8 Then
                indice = 0
            End If
            item.Appearance.FillStyle.MainColor = mianColor(indice)
            item.Appearance.FillStyle.SecondColor = secondColor(indice)
            indice = indice + 1
        Next

        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0!
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0!
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        Chart1.Series.Add(serieX)
    End Sub

End Class
