' Draws a bar chart of how often each noncompliance reason occurs for one study, stage and
' selected site. Callers set the public properties before the report runs, and setting IdEstudio
' also copies the value into the report parameter of the same name. When the chart requests data,
' its handler queries the data access object with those properties and turns each reason's count
' into a whole-number percentage of the total. It then adds one colored bar per reason, labelled
' on the axis with the reason id. Two shared functions return localized strings from the language
' resources.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class ReporteGraficaMotivosSitioyAmenaza
    Inherits Telerik.Reporting.Report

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
            ' The report parameter is written before the field, so if the parameter lookup fails
            ' the field keeps its previous value.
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
            _idEtapa = value
        End Set
    End Property

    Private _idSitioSeleccionado As Integer
    Public Property IdSitioseleccionado() As Integer
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As Integer)
            _idSitioSeleccionado = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        'This call is required by the Telerik Reporting Designer.
        Me.InitializeComponent()

    End Sub

    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function
    Public Shared Function Motivos() As String

        Return My.Resources.Idioma.MotivosIncumplimiento
    End Function
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Appearance.Position.AlignedPosition = AlignedPositions.Left
        Chart1.Legend.Visible = False


        Dim serieMotivos As New ChartSeries


        ' Clearing the series and axis items first means a repeated data request rebuilds the
        ' chart instead of appending duplicate bars and labels.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        serieMotivos.Name = ""
        serieMotivos.Type = 1
        serieMotivos.Appearance.FillStyle.MainColor = Color.LightBlue
        serieMotivos.Appearance.FillStyle.SecondColor = Color.Blue
        serieMotivos.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Bottom
        serieMotivos.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieMotivos.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Outside

        Dim audDaoResultadosEvaluacionCumplimientoporSitioAmenaza As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        ' Only the study, stage and selected site filter the query; the last three arguments are
        ' always empty strings.
        Dim dtMotivos As DataSet = audDaoResultadosEvaluacionCumplimientoporSitioAmenaza.CantidadMotivosporSitioyAmenaza(Me.IdEstudio, IdEtapa, Me.IdSitioseleccionado, "", "", "")
        Dim iCont As Integer
        Dim iSum As Integer = 0

        iCont = 0
        Dim sumaVeces As Object = dtMotivos.Tables(0).Compute("sum(numeroveces)", "")
        ' Compute returns DBNull when there are no values to sum, and in that case iSum stays at
        ' 0.
        If Not IsDBNull(sumaVeces) Then iSum = iSum + CInt(sumaVeces.ToString)

        For Each r As DataRow In dtMotivos.Tables(0).Rows
            ' The percentage is formatted to two decimals and then converted to an integer, so 1
            ' of 3 occurrences gives 33.33 and is stored as 33, and the stored percentages may not
            ' add up to 100.
            r("porcentaje") = CInt(Format((r("numeroveces") * 100) / iSum, "#,##0.00"))

        Next

        ' Bars and axis labels are added in the same row order, so the bar at each position
        ' matches the reason id at the same position.
        For Each r As DataRow In dtMotivos.Tables(0).Rows
            serieMotivos.AddItem(r("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(r("idMotivoIoNC"))
        Next


        iCont = 0
        ' arreglo de colores para mostrar en la grafica
        ' de cada barra
        Dim colors1() As System.Drawing.Color = _
         {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim colors2() As System.Drawing.Color = _
         {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        'asigna los colores a la grafica
        ' y los vuelve a asignar si son más barras
        '  que colores
        For Each item As ChartSeriesItem In serieMotivos.Items
            ' The nine color pairs are cycled, so the tenth bar returns to index 0 and gets
            ' PaleGreen with MediumSeaGreen again.
            If iCont > 8 Then
                iCont = 0
            End If
            item.Appearance.FillStyle.MainColor = colors1(iCont)
            item.Appearance.FillStyle.SecondColor = colors2(iCont)
            iCont = iCont + 1

        Next item


        ' With autoscale off, the axis shows exactly the items added above, one label per bar.
        Chart1.PlotArea.XAxis.AutoScale = False 'no aplique escala automtica porque sólo se mostrarán los datos que se le dan
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' Automatic positioning and alignment are turned off, so the labels sit at a fixed
        ' vertical offset of 5 and are not rotated.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black


        ' The series is added only after its items have been filled and colored, which makes it
        ' the single series on the cleared chart.
        Chart1.Series.Add(serieMotivos)

    End Sub

End Class
