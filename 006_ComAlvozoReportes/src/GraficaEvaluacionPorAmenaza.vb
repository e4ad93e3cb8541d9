Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting.Charting.Styles

Partial Public Class GraficaEvaluacionPorAmenaza
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _idSitio As Integer

    Public Property IdEmpresa As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set before the field because the chart reads only the
            ' parameter.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa el parametro 'IdEmpresa' con el valor recibido.
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' This name must match the ReportParameter declared in InitializeComponent.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdEstudio As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa el parametro 'IdEstudio' con el valor recibido.
    ''' </summary>
    ''' <param name="IdEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property IdSitio As Integer
        Get
            Return Me._idSitio
        End Get
        Set(ByVal value As Integer)
            InicializarSitio(value)
            Me._idSitio = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa el parametro 'IdSitio' con el valor recibido.
    ''' </summary>
    ''' <param name="IdSitio"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarSitio(ByVal IdSitio As Integer)
        Me.ReportParameters("IdSitio").Value = IdSitio
    End Sub

    Public Sub New()
        ' This call is required by the report designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Muestra un texto indicativo para el eje Y a la izquierda de la grafica
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function PC() As String
        ' Bound to txtTitulo by the expression "=PC()". It must stay Public Shared so the report
        ' expression can call it.
        Return My.Resources.Idioma.PorcentajeConfiabilidad

    End Function
    ''' <summary>
    ''' Muestra un texto indicativo para la grafica 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Amenazas() As String
        ' Bound to TextBox1 by the expression "=Amenazas()", the caption under the chart.
        Return My.Resources.Idioma.Amenazas

    End Function
    ''' <summary>
    ''' Muestra un texto indicativo para la grafica 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function
    ''' <summary>
    ''' Creador de las graficas por amenazas
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The sender is the runtime chart, and its report holds the parameter values for this
        ' rendering.
        Dim grafica As Processing.Chart = DirectCast(sender, Processing.Chart)

        Dim report As Processing.Report = grafica.Report

        'se inicializa la leyenda
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = 512
        Me.Chart1.Legend.Visible = False

        Dim serieTipo2 As New ChartSeries()
        serieTipo2.Name = ""

        'Se limpia la grafica para evitar traslapes
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        serieTipo2.Type = ChartSeriesType.Bar

        serieTipo2.Appearance.FillStyle.MainColor = Color.LightBlue
        serieTipo2.Appearance.FillStyle.SecondColor = Color.Blue

        serieTipo2.Appearance.LabelAppearance.Position.AlignedPosition = 32

        serieTipo2.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieTipo2.Appearance.LabelAppearance.LabelLocation = Styles.StyleSeriesItemLabel.ItemLabelLocation.InBarBegin

        ' The values are read from the report parameters, not the private fields, so values set
        ' directly on ReportParameters are also used.
        Dim idEmpresa As String = report.Parameters("IdEmpresa").ToString()
        Dim idEstudio As String = report.Parameters("IdEstudio").ToString()
        Dim idSitio As String = report.Parameters("IdSitio").ToString

        Dim DaoCuestionario As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoCuestionario()
        Dim ds As DataSet = DaoCuestionario.ResultadoAmenazaPorSitio(CType(idEmpresa, Integer), CType(idEstudio, Integer), idSitio)

        ' Each row adds one bar and one axis label in the same order, so a value and its idAmenaza
        ' stay at the same index. An empty table leaves the series without items, and the designer
        ' shows the empty-series message.
        For Each rowTipo2 As DataRow In ds.Tables(0).Rows

            serieTipo2.AddItem(rowTipo2("porcentajeCumplimiento"))

            ' The axis labels are added by hand here, which is why AutoScale is turned off below.
            Me.Chart1.PlotArea.XAxis.AddItem(rowTipo2("idAmenaza"))

        Next

        Dim n As Integer = 0
        ' VB array bounds are inclusive, so coloresPrincipales and coloresSecundarios each hold
        ' nine colours (0 to 8). They are paired by index: coloresPrincipales gives each bar's main
        ' colour and coloresSecundarios its second colour.
        Dim coloresPrincipales(8) As Color
        coloresPrincipales(0) = System.Drawing.Color.PaleGreen
        coloresPrincipales(1) = System.Drawing.Color.LightYellow
        coloresPrincipales(2) = System.Drawing.Color.LightBlue
        coloresPrincipales(3) = System.Drawing.Color.OrangeRed
        coloresPrincipales(4) = System.Drawing.Color.Plum
        coloresPrincipales(5) = System.Drawing.Color.Lavender
        coloresPrincipales(6) = System.Drawing.Color.Beige
        coloresPrincipales(7) = System.Drawing.Color.GhostWhite
        coloresPrincipales(8) = System.Drawing.Color.SeaGreen

        Dim coloresSecundarios(8) As Color
        coloresSecundarios(0) = System.Drawing.Color.MediumSeaGreen
        coloresSecundarios(1) = System.Drawing.Color.Yellow
        coloresSecundarios(2) = System.Drawing.Color.DodgerBlue
        coloresSecundarios(3) = System.Drawing.Color.Orange
        coloresSecundarios(4) = System.Drawing.Color.Orchid
        coloresSecundarios(5) = System.Drawing.Color.Gray
        coloresSecundarios(6) = System.Drawing.Color.Khaki
        coloresSecundarios(7) = System.Drawing.Color.CadetBlue
        coloresSecundarios(8) = System.Drawing.Color.LightSeaGreen

        For Each Item As ChartSeriesItem In serieTipo2.Items
            ' Bars past the ninth reuse the palette from the start, so the tenth bar gets the same
            ' colours as the first.
            If n > 8 Then
                n = 0
            End If
            Item.Appearance.FillStyle.MainColor = coloresPrincipales(n)
            Item.Appearance.FillStyle.SecondColor = coloresSecundarios(n)
            n = n + 1

        Next

        Me.Chart1.PlotArea.XAxis.AutoScale = False

        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Center
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False

        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = 1

        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        Me.Chart1.Series.Add(serieTipo2) 'REgistro de la serie.
    End Sub
End Class
