Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Matriz del plan anual externo: exposición a riesgos de cada entidad vigilada del sector, en orden de prioridad.
''' </summary>
Partial Public Class MatizPlanAnualporSectorEmpresa
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent defines AnnoFiscal, IdSector and IdEmpresa, which the setters and
    ''' NeedDataSource look up by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Leaving DataSource as Nothing makes Telerik raise NeedDataSource, where the matrix rows
        ' are loaded for each render.
        Me.DataSource = Nothing
    End Sub

    Private _annoFiscal As Integer
    ''' <summary>
    ''' The fiscal year goes into the report parameter first and then into the field; NeedDataSource
    ''' reads only the parameter.
    ''' </summary>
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

    Private _idSector As Integer
    ''' <summary>
    ''' The sector identifier follows the same setter order, parameter before field.
    ''' </summary>
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            InicializarSector(value)
            _idSector = value
        End Set
    End Property

    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub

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

    ''' <summary>
    ''' Each Shared function returns localized text from the Idioma resources for use in report
    ''' expressions.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteMatrizSectorEmpresa
    End Function

    ''' <summary>
    ''' Ranking returns the resource text for Prioridad, so expressions must call Ranking to get the
    ''' priority header.
    ''' </summary>
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresa
    End Function

    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalSector
    End Function

    ''' <summary>
    ''' sender is the processing report; its parameters hold the values set through the properties
    ''' for this render.
    ''' </summary>
    Private Sub MatizPlanAnualporSectorEmpresa_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' All three values become text here and are converted back with CInt in the call below,
        ' e.g. "2024" becomes 2024; non-numeric text throws InvalidCastException.
        Dim AnnoFiscal As String = processingReport.Parameters("AnnoFiscal").ToString()
        Dim IdSector As String = processingReport.Parameters("IdSector").ToString()
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        Dim dao As New audDaoHistoricoExpoARiesgosFactor
        ' The query returns the typed DataSet DsHistoricoPlan, and only its first table is used.
        Dim ds As DsHistoricoPlan = dao.reporteConsultarValoresMatrizPlanAnualporEmpresa(CInt(AnnoFiscal), CInt(IdSector), CInt(IdEmpresa))

        ' The rows are copied into a plain table named "Table" so that the DataMember below
        ' matches, and the processing report is bound to it only for this render.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
