Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Exposición a riesgos de un trabajo de auditoría por categoría de riesgo, en orden de prioridad.
''' </summary>
Partial Public Class ReporteResultadosExpoARiesgosCategoria
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent builds the designer layout. Clearing the data source afterwards makes
    ''' Telerik raise NeedDataSource during processing, and the handler below loads the rows from
    ''' the current parameter values.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter first writes the value into the report parameter of the same name and then keeps
    ''' it in the backing field. The getter returns only the field, so the handler, which reads the
    ''' parameters, drives the query. The three properties below follow the same pattern.
    ''' </summary>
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

    ''' <summary>
    ''' These shared functions return the title and column-header text from the Idioma resources,
    ''' looked up for the current UI culture.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteExpoRiesgosCategoria
    End Function

    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Ranking
    End Function

    Public Shared Function CategoriaRiesgo() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.Impacto
    End Function

    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    Private Sub ReporteResultadosExpoARiesgosCategoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, and its Parameters hold the values
        ' resolved for this run. Each value is turned into text here and back into an Integer by
        ' CInt, which throws for empty or non-numeric text.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdTipoAuditoria As String = processingReport.Parameters("IdTipoAuditoria").ToString()
        Dim IdTrabajoAuditoria As String = processingReport.Parameters("IdTrabajoAuditoria").ToString()
        Dim AnnoFiscal As String = processingReport.Parameters("AnnoFiscal").ToString()

        Dim dao As New audDaoHistoricoExpoARiesgosFactor
        ' The DAO takes the work, audit type, fiscal year and company, in that order, which
        ' differs from the order the parameters are read above. Only the first table of the typed
        ' DsResultadosExpoRiesgos is used.
        Dim ds As DsResultadosExpoRiesgos = dao.ConsultarResultadosExpoARiesgosCategoria(CInt(IdTrabajoAuditoria), CInt(IdTipoAuditoria), CInt(AnnoFiscal), CInt(IdEmpresa))

        ' Merging into a new table named Table copies the schema and rows of that first table. The
        ' name must match the DataMember set next.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
