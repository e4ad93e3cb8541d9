' Draws a Telerik bar chart of the risk-factor weights for one audited process. The caller sets
' the fiscal year, company, audit type and process properties before rendering. When the chart
' needs its data, it asks the planning service located through LocalizadorServicios for those
' factors. It then adds one bar per returned row and colours the bars from two parallel
' nine-colour palettes. The shared Peso and Factores functions return localized label text from
' the Idioma resources.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Partial Public Class ReporteGraficaResultadosCuestionarioNivSegProceso
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' These back the public properties. They start at 0, and Chart1_NeedDataSource reads them, so
    ''' they must be set before the report renders.
    ''' </summary>
    Dim _annoFiscal As Integer
    Dim _idEmpresa As Integer
    Dim _idTipoAuditoria As Integer
    Dim _idProceso As Integer


    ''' <summary>
    ''' Shared, so it can be called without a report instance.
    ''' </summary>
    Public Shared Function Peso() As String

        Return My.Resources.Idioma.Peso
    End Function

    Public Shared Function Factores() As String

        Return My.Resources.Idioma.Factor
    End Function

    Public Property Annofiscal() As Integer
        Get
            Return Me._annoFiscal
        End Get
        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property

    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdTipoAuditoria() As Integer
        Get
            Return Me._idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            _idTipoAuditoria = value
        End Set
    End Property

    Public Property IdProceso() As Integer
        Get
            Return Me._idProceso
        End Get
        Set(ByVal value As Integer)
            _idProceso = value
        End Set
    End Property


    Public Sub New()
        Me.InitializeComponent()


    End Sub

    ''' <summary>
    ''' Rebuilds the whole chart each time the event fires.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Left
        Me.Chart1.Legend.Visible = False

        Dim s1 As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries


        ' Clearing the series and axis items first stops a repeated render from stacking duplicate
        ' bars and labels.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        s1.Name = ""

        s1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar


        s1.Appearance.FillStyle.MainColor = Color.LightBlue
        s1.Appearance.FillStyle.SecondColor = Color.Blue

        s1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomRight

        s1.Appearance.TextAppearance.TextProperties.Color = Color.Black

        s1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside


        Dim factor As LogicaNegocio.DsFactorRiesgoProcesoAuditado
        Dim ServicioFactor As IaudPlaneacionAuditoria
        ServicioFactor = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' The arguments go in a different order from the fields' declaration: audit type, process,
        ' fiscal year, then company.
        factor = ServicioFactor.ConsultarFactoresRiesgoPorProcesoPeso(IdTipoAuditoria, IdProceso, Annofiscal, IdEmpresa)


        ' Each row of the first table adds one bar valued by pesofactor and one x-axis item from
        ' idFactorRiesgo, so bar i lines up with label i. An empty table gives a chart with no
        ' bars.
        For Each row As System.Data.DataRow In factor.Tables(0).Rows
            s1.AddItem(row.Item("pesofactor"))
            Me.Chart1.PlotArea.XAxis.AddItem(row.Item("idFactorRiesgo"))
        Next


        Dim cont As Integer
        cont = 0


        Dim colores As Color() = _
         New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}


        Dim colores2 As Color() = _
            New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}


        For Each aserie As Telerik.Reporting.Charting.ChartSeriesItem In s1.Items


            ' This wraps the palette index after 8. For example, the tenth bar would take index 9,
            ' so it resets to 0 and reuses PaleGreen/MediumSeaGreen.
            If cont > 8 Then
                cont = 0
            End If
            ' Each bar's colour pair replaces the series-wide LightBlue/Blue set earlier.
            aserie.Appearance.FillStyle.MainColor = colores(cont)
            aserie.Appearance.FillStyle.SecondColor = colores2(cont)

            cont = cont + 1
        Next


        ' Automatic label placement is turned off, so labels sit at a fixed Y offset of 5 with no
        ' rotation.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0

        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = 1

        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black


        ' The series is added only after all its items are filled and styled.
        Me.Chart1.Series.Add(s1)
    End Sub
End Class
