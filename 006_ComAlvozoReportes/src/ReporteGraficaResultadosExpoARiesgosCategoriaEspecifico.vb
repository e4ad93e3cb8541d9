Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Gráfica de barras con la exposición a riesgos de un trabajo de auditoría en cada categoría de riesgo.
''' </summary>
Partial Public Class ReporteGraficaResultadosExpoARiesgosCategoriaEspecifico
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Leaves the report unbound. Only the chart is filled, through Chart1_NeedDataSource.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Each of the four id fields below only feeds its getter. Chart1_NeedDataSource reads the
    ''' report parameter of the same name.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set first, so if that write throws, the field keeps its old
            ' value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idTrabajoAuditoria As Integer
    Public Property IdTrabajoAuditoria() As Integer
        Get
            Return _idTrabajoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTrabajoAuditoria(value)
            _idTrabajoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTrabajoAuditoria(ByVal IdTrabajoAuditoria As Integer)
        Me.ReportParameters("IdTrabajoAuditoria").Value = IdTrabajoAuditoria
    End Sub

    ''' <summary>
    ''' Returns the localized ReporteExpoRiesgosCategoria text. The chart also uses it as the series
    ''' name.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteExpoRiesgosCategoria
    End Function

    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim IdEmpresa As String = chart.Report.Parameters("IdEmpresa").ToString()
        Dim IdTipoAuditoria As String = chart.Report.Parameters("IdTipoAuditoria").ToString()
        Dim AnnoFiscal As String = chart.Report.Parameters("AnnoFiscal").ToString()
        ' All four values come back as text and are turned into integers by CInt in the DAO call.
        ' A non-numeric value throws there.
        Dim IdTrabajoAuditoria As String = chart.Report.Parameters("IdTrabajoAuditoria").ToString()

        ' Data comes from a data-access object created directly, not through LocalizadorServicios
        ' as in the risk-study charts.
        Dim dao As New audDaoHistoricoExpoARiesgosFactor
        ' Arguments go in the DAO's order: work, audit type, fiscal year, company. This differs
        ' from the order in which the parameters are read above.
        Dim datos As DsResultadosExpoRiesgos = dao.ConsultarResultadosExpoARiesgosCategoria(CInt(IdTrabajoAuditoria), CInt(IdTipoAuditoria), CInt(AnnoFiscal), CInt(IdEmpresa))

        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        ' Clearing first keeps bars and labels from an earlier NeedDataSource call off the chart.
        Chart1.PlotArea.XAxis.Clear()

        Dim series As New Charting.ChartSeries
        series.Name = Titulo()
        series.Type = Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue

        For Each row As DsResultadosExpoRiesgos.TblResultadosExpoARiesgosRow In datos.TblResultadosExpoARiesgos
            ' Columns are read by name on the typed row. A DBNull impacto makes CDbl throw
            ' InvalidCastException, so every row needs an impact value.
            series.AddItem(CDbl(row("impacto")))
            ' The category description labels the bar just added, keeping label i on bar i.
            Chart1.PlotArea.XAxis.AddItem(CStr(row("descripcionCategoria")))
        Next

        ' Auto scale off keeps the category names on the X axis.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.Series.Add(series)
    End Sub

End Class
