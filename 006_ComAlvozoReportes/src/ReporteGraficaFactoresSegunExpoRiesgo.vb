' A Telerik report that draws a bar chart of risk-factor weightings when its chart asks for data.
' The chart handler reads the company, fiscal year and auditing company from the report's
' properties and passes them to a data-access query, so those properties must be set before the
' report renders. Each returned row becomes one bar, valued by its obtained percentage and
' labelled on the X axis by its factor id. The bars are then coloured in turn from two paired
' nine-colour palettes.
Imports System
Imports System.Linq
Imports System.Collections.Generic
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles 
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Partial Public Class ReporteGraficaFactoresSegunExpoRiesgo 
    Inherits Telerik.Reporting.Report

#Region "Propiedades"

    ''' <summary>
    ''' Backing value for IdEmpresa; the chart handler passes it as the first filter argument of the
    ''' weighting query.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get

        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Backing value for AnnoFiscal; it is the second filter argument of the weighting query.
    ''' </summary>
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get

        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property

    ''' <summary>
    ''' Backing value for IdEmpresaAuditora; it is the third filter argument of the weighting query.
    ''' </summary>
    Private _idEmpresaAuditora As Integer
    Public Property IdEmpresaAuditora() As Integer
        Get
            Return _idEmpresaAuditora
        End Get

        Set(ByVal value As Integer)
            _idEmpresaAuditora = value
        End Set
    End Property

#End Region

#Region "Traducciones"

    ''' <summary>
    ''' Returns the localized percentage text from the resources; being Shared, it needs no report
    ''' instance.
    ''' </summary>
    Public Shared Function PO() As String
        Return My.Resources.Idioma.PorcentajeO
    End Function

    ''' <summary>
    ''' Returns the localized factor text from the resources; being Shared, it needs no report
    ''' instance.
    ''' </summary>
    Public Shared Function Factores() As String
        Return My.Resources.Idioma.Factor
    End Function

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole chart from a fresh query each time the chart raises NeedDataSource.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As System.EventArgs) Handles Chart1.NeedDataSource


        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        Chart1.Legend.Visible = False

        Dim serieFactores As New Telerik.Reporting.Charting.ChartSeries()

        ' Clearing the series and the X axis first makes a repeated data request start from an
        ' empty chart, so items from an earlier pass are not appended to again.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        serieFactores.Name = ""
        serieFactores.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        serieFactores.Appearance.FillStyle.MainColor = Color.LightBlue
        serieFactores.Appearance.FillStyle.SecondColor = Color.Blue
        serieFactores.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Left
        serieFactores.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serieFactores.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim cadena As String = ""

        ' The locator resolves the service by its key, and the result is used through the DAO
        ' interface.
        Dim daoHistoricoExpoARiesgosFactor As IaudDaoHistoricoExpoARiesgosFactor = _
                    LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)

        Dim daoPlanAnualAuditoria As IaudDaoPlanAnualAuditoria = _
                LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)

        Dim listado As DsHistoricoExpoARiesgosFactor
        ' The bars follow the order of the rows in the returned table.
        listado = daoHistoricoExpoARiesgosFactor.ConsultarPonderacionFactoresDescParaReporte(IdEmpresa, AnnoFiscal, IdEmpresaAuditora)

        Dim trozosCadena As String()
        Dim trozosFactor As String
        Dim descripcion As DsHistoricoExpoARiesgosFactor.TblHistoricoExpoARiesgosFactorRow

        For Each descripcion In listado.TblHistoricoExpoARiesgosFactor
            ' One bar is added per row, converting the stored percentage to Double as the chart
            ' requires.
            serieFactores.AddItem(Convert.ToDouble(descripcion.porcentajeObtenido))
            cadena = ""
            trozosFactor = descripcion.descripcionFactor
            trozosCadena = Split(trozosFactor, " ")
            Dim i As Integer
            For i = 0 To trozosCadena.Length - 1
                If trozosCadena(i) <> "" Then
                    If i < 4 Then
                        If CType(trozosCadena(i), String).Count > 4 Then
                            Dim cad As String
                            cad = trozosCadena(i).Remove(4)
                            cadena += " " + cad
                        End If
                    End If
                End If
            Next

            ' One axis label is added per bar, in the same loop, so labels and bars match by
            ' position.
            Chart1.PlotArea.XAxis.AddItem(CStr(descripcion.idFactorRiesgo))
        Next

        ' Both palettes are indexed together, so each bar gets a matching main and second colour.
        ' With 11 bars the indices run 0 to 8 and then wrap to 0 and 1.
        Dim auxcolor As Integer = 0
        Dim myColorsc() As Color = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim myColorsX() As Color = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}


        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In serieFactores.Items
            If auxcolor > 8 Then
                auxcolor = 0
            End If
            ' These per-item colours take precedence over the series-wide LightBlue and Blue fill
            ' set above.
            item.Appearance.FillStyle.MainColor = myColorsc(auxcolor)
            item.Appearance.FillStyle.SecondColor = myColorsX(auxcolor)
            auxcolor += 1
        Next

        ' With auto-scaling off, the axis shows only the labels added in the loop instead of
        ' generated ticks; the labels sit at a fixed offset of 5 with no rotation.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The series is attached only after all of its items and their colours are set.
        Chart1.Series.Add(serieFactores)


    End Sub

 
End Class
