Imports System.Drawing
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Gráfica de barras con la exposición a riesgos de una entidad vigilada en cada categoría de riesgo.
''' </summary>
Partial Public Class ReporteGraficaResultadosExpoARiesgosCategoriaEspecificoExternas
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Leaves the report unbound, so only the chart, filled in Chart1_NeedDataSource, carries
        ' data.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Like the other id fields, this one only backs the getter. The chart reads the IdEmpresa
    ''' report parameter.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idSector As Integer
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            ' The setter writes the IdSector report parameter, which the chart query later reads
            ' as its sector filter.
            InicializarSector(value)
            _idSector = value
        End Set
    End Property

    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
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

    Private _idEmpresaAuditada As Integer
    Public Property IdEmpresaAuditada() As Integer
        Get
            Return _idEmpresaAuditada
        End Get
        Set(ByVal value As Integer)
            ' The audited company id becomes the first argument of the DAO query. As with the
            ' other setters, the parameter is written before the field.
            InicializarEmpresaAuditada(value)
            _idEmpresaAuditada = value
        End Set
    End Property

    Protected Sub InicializarEmpresaAuditada(ByVal IdEmpresaAuditada As Integer)
        Me.ReportParameters("IdEmpresaAuditada").Value = IdEmpresaAuditada
    End Sub

    ''' <summary>
    ''' Localized title text, also used as the series name.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteExpoRiesgosCategoria
    End Function

    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        Dim chart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim IdEmpresa As String = chart.Report.Parameters("IdEmpresa").ToString()
        Dim IdSector As String = chart.Report.Parameters("IdSector").ToString()
        Dim AnnoFiscal As String = chart.Report.Parameters("AnnoFiscal").ToString()
        ' All four values are read as text and converted by CInt, so a non-numeric parameter
        ' throws when the query arguments are built.
        Dim IdEmpresaAuditada As String = chart.Report.Parameters("IdEmpresaAuditada").ToString()

        Dim dao As New audDaoHistoricoExpoARiesgosFactor
        ' The query returns an untyped DataSet. The arguments go as audited company, company,
        ' sector, fiscal year, not in the order read above.
        Dim datos As DataSet = dao.ConsultarPriorizacionporEmpresaExternas(CInt(IdEmpresaAuditada), CInt(IdEmpresa), CInt(IdSector), CInt(AnnoFiscal))

        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        ' Clearing stops bars and labels from a previous call from accumulating.
        Chart1.PlotArea.XAxis.Clear()

        Dim series As New Charting.ChartSeries
        series.Name = Titulo()
        series.Type = Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue

        ' Only the first table is charted. If that table has no rows, the chart ends up with no
        ' bars and no labels.
        For Each row As DataRow In datos.Tables(0).Rows
            ' The total column becomes the bar height and descripcionCategoria its label, added
            ' together so they stay paired. A DBNull total makes CDbl throw.
            series.AddItem(CDbl(row("total")))
            Chart1.PlotArea.XAxis.AddItem(CStr(row("descripcionCategoria")))
        Next

        ' Auto scale off keeps the category names on the axis.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.Series.Add(series)
    End Sub

End Class
