' Draws a Telerik bar chart of exposure-to-risk totals for one company, audit type and fiscal
' year, with one bar per audit job. The caller sets IdEmpresa, IdTipoAuditoria and AnnoFiscal
' before rendering. When the chart raises NeedDataSource, its handler reads those values, queries
' the historic plan data, stores each row's share of the grand total, and adds one bar and one
' X-axis label per row in query order. The shared functions return localized text and the audit
' type name without needing an instance.
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ReporteGraficaExpoRiesgoEmpresaporTrabajo
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Company filter for the chart query. Setting it only stores the value and writes no report
    ''' parameter.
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
    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' The value is also written to the report parameter named IdTipoAuditoria, so that
            ' parameter must be defined in the report and always matches the field after a set.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub
    ''' <summary>
    ''' Fiscal year filter. Like IdEmpresa, it must be set before rendering because the chart
    ''' handler reads it then, and it stays 0 if never set.
    ''' </summary>
    Private _annoFiscal As Integer
    Public Property AnnoFiscal As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property
    Public Sub New()
        ' This call is required by the report designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Shared Function PO() As String
        Return My.Resources.Idioma.ExpoRiesgoGraf
    End Function
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function
    ''' <summary>
    ''' Looks up the audit type through the service locator and returns the name from the first row
    ''' of the result, so the id must match at least one audit type.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Dim servicioPlaneacionAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds_tipos As DsTiposAuditoria
        ds_tipos = servicioPlaneacionAuditoria.ConsultarTiposAuditoria(IdTipoAuditoria)

        Return ds_tipos.TipoAuditoria.Item(0).NombreAuditoria
    End Function
    ''' <summary>
    ''' Runs whenever the chart asks for data. Clearing the series and X-axis items first stops a
    ''' repeated call from stacking duplicate bars and labels.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Chart1.Legend.Visible = False 'para que no acepte la linea 
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()
        Dim colors1 As System.Drawing.Color()
        Dim colors2 As System.Drawing.Color()
        Dim serie1 As New Telerik.Reporting.Charting.ChartSeries()
        serie1.Name = ""
        serie1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        serie1.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        serie1.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        serie1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomRight
        serie1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Outside
        Dim Mensaje As String
        Dim audDaoHistoricoExpoARiesgosFactor As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor
        Dim palabraCorta As String
        Dim datos As Com.Alvozo.LogicaNegocio.DsHistoricoPlan
        datos = audDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajo(IdTipoAuditoria, AnnoFiscal, IdEmpresa)

        Dim nombreTrabajo As String
        Dim arr As String()
        For Each dtFila As DsHistoricoPlan.TblHistoricoPlanRow In datos.TblHistoricoPlan
            ' Each row receives the sum of total over the whole table, passed through its string
            ' form. The sum is the same on every pass because no total changes in this loop.
            dtFila.ponderacion = datos.TblHistoricoPlan.Compute("sum(total)", "").ToString()
            ' A zero sum leaves ponderacion at 0 and avoids dividing by zero. Otherwise it becomes
            ' the row's whole-number percentage: totals 1 and 2 give a sum of 3, so 33.33 becomes
            ' 33 and 66.67 becomes 67.
            If dtFila.ponderacion <> 0 Then
                dtFila.ponderacion = Convert.ToInt32(dtFila.total * 100 / dtFila.ponderacion)
            End If
        Next

        For Each fila As DsHistoricoPlan.TblHistoricoPlanRow In datos.TblHistoricoPlan
            ' The bar height is the row's raw total, not the percentage computed above.
            serie1.AddItem(Convert.ToDouble(fila.total))
            Mensaje = ""
            nombreTrabajo = fila.nombretrabajoAuditoria
            arr = Split(nombreTrabajo, " ")

            For i As Integer = 0 To arr.Length - 1 Step 1
                If arr(i) <> "" Then
                    If (i < 4) Then
                        If (arr(i).Count() > 4) Then
                            palabraCorta = arr(i).Remove(4)
                            Mensaje = Mensaje & " " & palabraCorta
                        End If
                    End If
                End If
            Next
            ' The X-axis label is the job id, added in the same loop as the bar so that label n
            ' lines up with bar n.
            Chart1.PlotArea.XAxis.AddItem(CStr(fila.idTrabajoAuditoria))
        Next

        ' s indexes nine color pairs and wraps to 0 after index 8, so with twelve bars the tenth
        ' through twelfth reuse the first three pairs. These per-item colors replace the light
        ' blue and blue set on the series.
        Dim s As Integer = 0
        colors1 = New Color(8) {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        colors2 = New Color(8) {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In serie1.Items
            If (s > 8) Then
                s = 0
            End If
            item.Appearance.FillStyle.MainColor = colors1(s)
            item.Appearance.FillStyle.SecondColor = colors2(s)
            s = s + 1
        Next

        ' Auto scaling is off so the axis shows the labels added above rather than generated
        ' values. The labels sit at a fixed Y offset of 5 with no rotation.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Left

        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5

        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]

        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is attached only after all of its items and colors are set.
        Chart1.Series.Add(serie1)

    End Sub
End Class
