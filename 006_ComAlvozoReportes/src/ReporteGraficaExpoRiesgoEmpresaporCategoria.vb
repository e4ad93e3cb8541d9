' Builds the bar chart of a Telerik report that shows, for one company, fiscal year and audit
' type, the total of each audit job taken from the historical annual plan. The three properties
' hold those filter values and must all be set before the chart asks for data, because the
' NeedDataSource handler reads them to query the data access object. Setting IdTipoAuditoria also
' copies the value into the report parameter of the same name. The shared functions return
' localized resource strings and the name of an audit type looked up through the service locator.
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Public Class ReporteGraficaExpoRiesgoEmpresaporCategoria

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
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so a missing "IdTipoAuditoria"
            ' parameter fails here and leaves the stored value unchanged.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        MyBase.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            _annoFiscal = value
        End Set
    End Property

    Public Sub New()
        ' This call is required by the telerik Reporting Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Shared Function PO() As String
        Return My.Resources.Idioma.ExpoRiesgoGraf
    End Function

    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        ' The service is resolved through the locator on every call. The name is read from the
        ' first returned row, so the query must yield at least one row.
        Dim aud As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim tipos As DsTiposAuditoria = aud.ConsultarTiposAuditoria(IdTipoAuditoria)
        Return tipos.TipoAuditoria(0).NombreAuditoria
    End Function

    ''' <summary>
    ''' Clears the existing series and axis items first, so each data request rebuilds the chart
    ''' from scratch instead of adding to earlier bars.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        Me.Chart1.Legend.Visible = False
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Items.Clear()
        Dim Serie1 As New Telerik.Reporting.Charting.ChartSeries
        Serie1.Name = ""
        Serie1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        Serie1.Appearance.FillStyle.MainColor = Color.LightBlue
        Serie1.Appearance.FillStyle.SecondColor = Color.Blue
        Serie1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Center
        Serie1.Appearance.TextAppearance.TextProperties.Color = Color.Black
        Serie1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.OutsideEnd
        Dim nombretrabajoAuditoria As String

        Dim audDaoHistorico As New audDaoHistoricoExpoARiesgosFactor
        ' Arguments go in the order audit type, fiscal year, company.
        Dim dsHistorico As LogicaNegocio.DsHistoricoPlan = audDaoHistorico.reporteConsultarValoresMatrizPlanAnualporTrabajo(IdTipoAuditoria, AnnoFiscal, IdEmpresa)
        For Each rowHistorico As LogicaNegocio.DsHistoricoPlan.TblHistoricoPlanRow In dsHistorico.TblHistoricoPlan
            ' Each row gets its share of the grand total as a whole percentage. For example,
            ' totals of 30 and 70 give a sum of 100, so the first row gets 30*100/100 = 30. When
            ' the sum is zero, ponderacion stays 0.
            rowHistorico.ponderacion = CType(dsHistorico.TblHistoricoPlan.Compute("sum(total)", "").ToString, Integer)
            If rowHistorico.ponderacion <> 0 Then
                rowHistorico.ponderacion = CInt(((rowHistorico.total * 100) / rowHistorico.ponderacion))
            End If
        Next
        For Each rowHistorico As LogicaNegocio.DsHistoricoPlan.TblHistoricoPlanRow In dsHistorico.TblHistoricoPlan
            ' Each row adds one bar with its total and one X-axis item. The bars and labels are
            ' matched only by their order.
            Serie1.AddItem(CDbl(rowHistorico.total))
            nombretrabajoAuditoria = ""
            Dim cadena As String = rowHistorico.nombretrabajoAuditoria
            ' Keeps the first four tokens and cuts each one longer than four characters to four,
            ' dropping shorter ones. "Revision de Control Interno" becomes " Revi Cont Inte".
            ' Empty tokens from repeated spaces still use up one of the four positions.
            Dim palabras As String() = Split(cadena, " ")
            Dim pala As String
            Dim j As Integer
            For j = 0 To palabras.Length - 1
                If (palabras(j) <> "") Then
                    If j < 4 Then
                        If palabras(j).Count > 4 Then
                            pala = palabras(j).Remove(4)
                            nombretrabajoAuditoria = nombretrabajoAuditoria + " " + pala
                        End If
                    End If
                End If
            Next
            ' The axis label is the job id, not the shortened name.
            Me.Chart1.PlotArea.XAxis.AddItem(CStr(rowHistorico.idTrabajoAuditoria))


        Next
        Dim i As Integer = 0

        ' Each of the nine gradient pairs gives a start and end colour. The index wraps after 8,
        ' so the tenth bar reuses the first pair.
        Dim ColorInicial() As Color = {Drawing.Color.PaleGreen, Drawing.Color.LightYellow, Drawing.Color.LightBlue, Drawing.Color.OrangeRed, Drawing.Color.Plum, Drawing.Color.Lavender, Drawing.Color.Beige, Drawing.Color.GhostWhite, Drawing.Color.SeaGreen}
        Dim ColorFin() As Color = {Drawing.Color.MediumSeaGreen, Drawing.Color.Yellow, Drawing.Color.DodgerBlue, Drawing.Color.Orange, Drawing.Color.Orchid, Drawing.Color.Gray, Drawing.Color.Khaki, Drawing.Color.CadetBlue, Drawing.Color.LightSeaGreen}
        For Each Item As Telerik.Reporting.Charting.ChartSeriesItem In Serie1.Items
            If i > 8 Then
                i = 0
            End If
            Item.Appearance.FillStyle.MainColor = ColorInicial(i)
            Item.Appearance.FillStyle.SecondColor = ColorFin(i)
            i += 1
        Next
        ' Turning off auto scaling makes the axis show only the items added above. The labels get
        ' a fixed, unrotated position 5 units down.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The series is attached only after all bars and their colours are set.
        Me.Chart1.Series.Add(Serie1)
    End Sub
End Class
