Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Respuestas y peso obtenido por cada factor de riesgo en el cuestionario de nivel de seguridad de una entidad vigilada.
''' </summary>
Partial Public Class ReporteResultadosFactoresNivSeg
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing the data source after InitializeComponent makes Telerik raise NeedDataSource, where
    ''' the questionnaire results are loaded.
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
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEmpresaAuditada As Integer
    ''' <summary>
    ''' IdEmpresaAuditada names the audited entity whose questionnaire is reported. Its setter, like
    ''' those of AnnoFiscal and IdSector below, copies the value into the report parameter that the
    ''' handler reads.
    ''' </summary>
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteResultadosFactoresNivSeg
    End Function

    Public Shared Function Factor() As String
        Return My.Resources.Idioma.Factor
    End Function

    Public Shared Function Respuesta() As String
        Return My.Resources.Idioma.Respuesta
    End Function

    ''' <summary>
    ''' Porcentaje, together with Factor and Respuesta, gives the column captions from the Idioma
    ''' resources.
    ''' </summary>
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function

    Private Sub ReporteResultadosFactoresNivSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The four parameters come from the processing instance as text. The CInt conversions
        ' below throw if any of them is empty or non-numeric.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEmpresaAuditada As String = processingReport.Parameters("IdEmpresaAuditada").ToString()
        Dim AnnoFiscal As String = processingReport.Parameters("AnnoFiscal").ToString()
        Dim IdSector As String = processingReport.Parameters("IdSector").ToString()

        ' The data comes from the planning service obtained through LocalizadorServicios, not from
        ' a DAO. The query therefore runs through whatever implementation the locator returns for
        ' audPlaneacionAuditoria.
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' The arguments go as audited entity, sector, fiscal year and company, which differs from
        ' the order the parameters are read above. Only the first table of the typed
        ' DsFactorRiesgoEntidadAuditada is shown.
        Dim ds As DsFactorRiesgoEntidadAuditada = servicio.ConsultarResultadosCuestionarioFactoresPorNivSeg(CInt(IdEmpresaAuditada), CInt(IdSector), CInt(AnnoFiscal), CInt(IdEmpresa))

        ' Merging that first table into a new table named Table copies its schema and rows to
        ' match the DataMember.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
