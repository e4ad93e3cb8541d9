' Draws a bar chart of the percentage obtained per company for the chosen company, sector and
' fiscal year. When the chart asks for data, the handler clears earlier output and fetches a
' historical security-level dataset through the service locator. It then adds one bar and one
' abbreviated company label per row, colours the bars from a repeating palette and sets up the
' x-axis labels. The three filter properties must be set before the chart renders, because the
' handler reads them at that point.
Imports Com.Alvozo.LogicaNegocio

Public Class ReporteGraficaNivelSegProcesos

    ''' <summary>
    ''' Backing fields for the filters that are passed unchanged to the report service call.
    ''' </summary>
    Private _annoFiscal As Integer
    Private _idEmpresa As Integer
    Private _idSector As Integer


    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            _idEmpresa = value
        End Set
    End Property

    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            _idSector = value
        End Set
    End Property


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns a localized resource string; it is Shared, so it can be called without a report
    ''' instance.
    ''' </summary>
    Public Shared Function PO() As String
        Return My.Resources.Idioma.PorcentajeO
    End Function

    Public Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresas
    End Function

    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.Legend.Visible = False
        ' Removing earlier series and axis items means each data request rebuilds the chart
        ' instead of adding to what a previous render left.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()

        Dim categoriaSerie As New Telerik.Reporting.Charting.ChartSeries()
        categoriaSerie.Name = ""
        categoriaSerie.Type = CType(9, Telerik.Reporting.Charting.ChartSeriesType)
        categoriaSerie.Appearance.FillStyle.MainColor = Color.LightBlue
        categoriaSerie.Appearance.FillStyle.SecondColor = Color.Blue
        categoriaSerie.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        categoriaSerie.Appearance.TextAppearance.TextProperties.Color = Color.Black
        categoriaSerie.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Auto

        Dim dsHistoricoNivelSegPro As LogicaNegocio.DsHistoricoNivelSeguridad
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        ' The arguments go in the order company, sector, fiscal year.
        dsHistoricoNivelSegPro = servicio.ReporteResultadosPriorizacionNivelSeguridadRequerido(IdEmpresa, IdSector, AnnoFiscal)


        For Each value As Com.Alvozo.LogicaNegocio.DsHistoricoNivelSeguridad.TblHistoricoNivelSeguridadRow In dsHistoricoNivelSegPro.TblHistoricoNivelSeguridad
            ' Each row adds one bar here and one axis label at the end of the loop body, so labels
            ' match bars by position.
            categoriaSerie.AddItem(Convert.ToDouble(value.porcentajeObtenido))
            Dim porcentajeFinal As String
            porcentajeFinal = ""
            Dim subCadena As String
            Dim arrSelects As String()
            ' Only the first four words (indexes 0 to 3) that have more than four characters
            ' contribute, each cut to its first four characters with a leading space. For
            ' "Comercial del Norte Sociedad Anonima" the label is " Come Nort Soci": "del" is too
            ' short and "Anonima" is past index 3. A name made only of short words gives an empty
            ' label.
            arrSelects = Split(value.nombreEmpresa, " ")
            For i As Integer = 0 To arrSelects.Length - 1
                If Not arrSelects(i) = "" Then
                    If (i < 4 AndAlso arrSelects(i).Count > 4) Then
                        subCadena = arrSelects(i).Remove(4)
                        porcentajeFinal += " " + subCadena
                    End If
                End If
            Next
            Chart1.PlotArea.XAxis.AddItem(porcentajeFinal)
        Next
        Dim contador As Integer
        contador = 0
        Dim colorsPrymary As Color() = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed,
                                              Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite,
                                              Color.SeaGreen}
        Dim colorsSecondary As Color() = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange,
                                              Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue,
                                              Color.LightSeaGreen}
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In categoriaSerie.Items
            ' The reset after 8 cycles through indexes 0 to 8, so both colour arrays must keep
            ' nine entries each. The tenth bar reuses the first colour pair.
            If contador > 8 Then
                contador = 0
            End If
            item.Appearance.FillStyle.MainColor = colorsPrymary(contador)
            item.Appearance.FillStyle.SecondColor = colorsSecondary(contador)

            contador = contador + 1
        Next

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = CType(0, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0!
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 290.0!

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = CType(1, Telerik.Reporting.Charting.Styles.ChartAxisVisibility)
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The series is added only after all items and colours are set, so it is attached fully
        ' configured.
        Chart1.Series.Add(categoriaSerie)


    End Sub

End Class
