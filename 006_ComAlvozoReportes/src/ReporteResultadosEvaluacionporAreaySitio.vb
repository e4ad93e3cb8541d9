Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Resumen de los resultados de las pruebas de cumplimiento de cada sitio, con su área organizacional.
''' </summary>
Partial Public Class ReporteResultadosEvaluacionporAreaySitio
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent supplies the four report parameters that the setters below write by
    ''' name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' With no DataSource set, the report raises NeedDataSource and the handler fetches the
        ' per-site summary.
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

    Private _idEstudio As Integer
    ''' <summary>
    ''' The getter returns the last value assigned here, not whatever the parameter holds later.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEtapa As String
    ''' <summary>
    ''' The stage is kept as text end to end: property, parameter and DAO argument.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The setter writes IdEtapa into the report parameter before updating the field.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            ' NivelInforme follows the same pattern: the parameter is written first, then the
            ' field.
            InicializarNivelInforme(value)
            _nivelInforme = value
        End Set
    End Property

    Protected Sub InicializarNivelInforme(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub

    Public Shared Function Resultados() As String
        Return My.Resources.Idioma.ResultadosPruebas
    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    ''' <summary>
    ''' The Sitio label sits with the area label because each row of this report pairs a site with
    ''' its organizational area.
    ''' </summary>
    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.Sitio
    End Function

    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function

    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMPcontrolesVerificados
    End Function

    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.CumplimientoPorcent
    End Function

    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function

    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function

    Private Sub ReporteResultadosEvaluacionporAreaySitio_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Study and company are parsed to Integer for the DAO. A non-numeric value makes CInt
        ' throw before the query runs.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        ' The per-area-and-site audit DAO is used directly, like the other compliance-result
        ' reports.
        Dim dao As New audDaoResultadosEvaluacionCumplimientoporAreaSitio
        ' The first table of this summary, filtered by study, stage and company, becomes the
        ' report data.
        Dim ds As DataSet = dao.ResultadosResumenporSitio(CInt(IdEstudio), IdEtapa, CInt(IdEmpresa), "")

        Dim tabla As New DataTable("Table")
        ' Copying the table into one named Table keeps the binding name equal to the DataMember
        ' set next.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
