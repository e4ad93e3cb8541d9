Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Estado de atención de las recomendaciones del estudio, agrupadas por escenario de riesgo.
''' </summary>
Partial Public Class EstadoRecomendacionesConsolidadoPorEscenario
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing the data source leaves the rows to NeedDataSource.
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
            ' Setters write the report parameter before the field. The handler reads IdEstudio,
            ' TipoResponsabilidad and TipoSeguimiento back, while IdEmpresa and IdEtapa are only
            ' stored as parameters.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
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

    Private _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    Private _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property

    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    ''' <summary>
    ''' The stage is kept as a string, and nothing in this class converts it or reads it back.
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Label texts from the Idioma resources for the current UI culture.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteEstadoRecomendacionesConsolidaEscenario
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function Recomendacion() As String
        Return My.Resources.Idioma.Recomendacion
    End Function

    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    Public Shared Function EstadoAtencion() As String
        Return My.Resources.Idioma.EstadoAtencion
    End Function

    ''' <summary>
    ''' The study parameter goes through CInt, so a non-numeric value raises InvalidCastException
    ''' before the query runs. The company is not passed, so the study id selects the
    ''' recommendations.
    ''' </summary>
    Private Sub EstadoRecomendacionesConsolidadoPorEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim TipoResponsabilidad As String = processingReport.Parameters("TipoResponsabilidad").ToString()
        Dim TipoSeguimiento As String = processingReport.Parameters("TipoSeguimiento").ToString()

        Dim dao As New audDaoEjecucionSeguimiento
        ' The argument order is study, responsabilidad, seguimiento, which is the reverse of the
        ' order the two type properties are declared in. Swapping them here would query different
        ' data without any error.
        Dim ds As DataSet = dao.ReporteEstadoRecomendacionesporEscenario(CInt(IdEstudio), TipoResponsabilidad, TipoSeguimiento, "")

        ' Only the first result table is copied, by Merge into a new table named "Table" that
        ' DataMember then selects; its columns come from the merged table.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
