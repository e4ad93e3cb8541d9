Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Factores de riesgo del plan anual: los de un tipo de auditoría (planeación interna) o los de un sector (planeación externa).
''' </summary>
Partial Public Class ReporteFactoresRiesgoPorEmpresa
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' With DataSource cleared, processing raises NeedDataSource, which calls ConsultarFactores
    ''' with the two filters.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Each setter stores its value in the report parameter of the same name before the
            ' field; the handler reads parameters only.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The fiscal year is kept as a report parameter like the others.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' A non-zero audit type takes priority over the sector in ConsultarFactores.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    Private _idSector As Integer
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            ' The sector is used only when IdTipoAuditoria is 0.
            InicializarSector(value)
            _idSector = value
        End Set
    End Property

    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub

    ''' <summary>
    ''' Localized labels for the title and column headers.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteFactoresRiesgo
    End Function

    Public Shared Function Factor() As String
        Return My.Resources.Idioma.Factor
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    ''' <summary>
    ''' Solo uno de los dos filtros viene distinto de cero.
    ''' </summary>
    Private Shared Function ConsultarFactores(ByVal IdTipoAuditoria As Integer, ByVal IdSector As Integer) As DsFactorRiesgo
        ' The non-zero audit type wins: (5, 7) queries audit type 5 through the planning service
        ' and ignores sector 7; (0, 7) queries sector 7 through the DAO; (0, 0) still goes to the
        ' sector query with 0.
        If IdTipoAuditoria <> 0 Then
            Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            Return servicio.ConsultarFactoresRiesgoPorTipoAuditoriaClase(IdTipoAuditoria)
        Else
            ' The sector branch calls the data-access class directly instead of the service
            ' locator.
            Dim dao As New audDaoFactorRiesgo
            Return dao.ConsultarFactoresRiesgoPorSectorClase(IdSector)
        End If
    End Function

    ''' <summary>
    ''' This runs the same query that the report runs, so a caller can check for rows before
    ''' rendering. The query is repeated rather than cached, so the data can change between the
    ''' check and the render. It uses its arguments, not the instance's properties.
    ''' </summary>
    Public Function ExisteInfo(ByVal IdTipoAuditoria As Integer, ByVal IdSector As Integer) As Boolean
        ' A result with no rows in its first table returns False.
        Return ConsultarFactores(IdTipoAuditoria, IdSector).Tables(0).Rows.Count > 0
    End Function

    Private Sub ReporteFactoresRiesgoPorEmpresa_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Both filters are read as text and converted with CInt even though only one of them
        ' decides the query, so a blank sector throws even when an audit type is set.
        Dim IdTipoAuditoria As String = processingReport.Parameters("IdTipoAuditoria").ToString()
        Dim IdSector As String = processingReport.Parameters("IdSector").ToString()

        ' The handler shares ConsultarFactores with ExisteInfo, so the pre-check and the printed
        ' report use the same selection rule.
        Dim ds As DsFactorRiesgo = ConsultarFactores(CInt(IdTipoAuditoria), CInt(IdSector))

        ' The factors are copied into a standalone "Table" that DataMember selects, and an empty
        ' result renders no detail rows.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
