' Builds the consolidated external-plan schedule report. The properties IdEmpresa,
' IdEmpresaAuditada, IdSector and AnnoFiscal each write their value into the report parameter of
' the same name before storing it, and the Shared functions give the column captions from the
' language resources. When Telerik asks for data, the NeedDataSource handler reads those
' parameters back from the processing report, queries the candidate audit jobs through
' audDaoTrabajoCandidatoAud and binds the first returned table.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Programa consolidado del plan externo: duración, costos y fechas de los trabajos de cada entidad vigilada del sector.
''' </summary>
Partial Public Class programaTrabajosAuditoriasporEmpresa
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Clears any data source set in the designer, so the rows come from what the
        ' NeedDataSource handler below assigns.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Parameter first, field second: if the parameter write fails, the field keeps its old
            ' value. The other three setters follow the same order.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEmpresaAuditada As Integer
    Public Property IdEmpresaAuditada() As Integer
        Get
            Return _idEmpresaAuditada
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresaAuditada(value)
            _idEmpresaAuditada = value
        End Set
    End Property

    Protected Sub InicializarEmpresaAuditada(ByVal IdEmpresaAuditada As Integer)
        Me.ReportParameters("IdEmpresaAuditada").Value = IdEmpresaAuditada
    End Sub

    Private _idSector As Integer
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteProgramacionAuditoria
    End Function

    Public Shared Function Sector() As String
        Return My.Resources.Idioma.Sector
    End Function

    Public Shared Function EmpresaporAuditar() As String
        Return My.Resources.Idioma.EmpresaporAuditar
    End Function

    Public Shared Function Duracionestimada() As String
        Return My.Resources.Idioma.Duracionestimada
    End Function

    Public Shared Function Costos() As String
        Return My.Resources.Idioma.Costos
    End Function

    Public Shared Function FechaInicio() As String
        Return My.Resources.Idioma.FechaInicio
    End Function

    Public Shared Function FechaFin() As String
        Return My.Resources.Idioma.FechaFin
    End Function

    ''' <summary>
    ''' Reads the values from the processing report, not from the properties, so what counts is each
    ''' parameter's value at render time. Each value is converted with CInt, and a non-numeric one
    ''' raises an exception before any query runs.
    ''' </summary>
    Private Sub programaTrabajosAuditoriasporEmpresa_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEmpresaAuditada As String = processingReport.Parameters("IdEmpresaAuditada").ToString()
        Dim IdSector As String = processingReport.Parameters("IdSector").ToString()
        Dim AnnoFiscal As String = processingReport.Parameters("AnnoFiscal").ToString()

        Dim dao As New audDaoTrabajoCandidatoAud
        ' The DAO takes sector, fiscal year, company and audited company in that order, which
        ' differs from the order in which the values are read above.
        Dim ds As DsTrabajoAudCandidato = dao.ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoria(CInt(IdSector), CInt(AnnoFiscal), CInt(IdEmpresa), CInt(IdEmpresaAuditada))

        ' Only the first table of the dataset is copied, with its schema and rows, into a new
        ' table named "Table"; DataMember is given the same name so the report binds to that
        ' table.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
