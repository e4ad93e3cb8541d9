' Defines a Telerik report whose public properties keep a value and also copy it into the report
' parameter of the same name, so callers set them before rendering. When the report asks for data,
' the NeedDataSource handler uses only IdEstudio and IdSitioSeleccionado to query areas through
' the audit report DAO, then binds the first returned table.
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete

Partial Public Class ReporteIADetalladoArea

    Public Sub New()
        InitializeComponent()
    End Sub

    #Region "Propiedades del Reporte"

    Private _idEtapa As String

    ''' <summary>
    ''' The setter writes the report parameter before the backing field, so parameter and property
    ''' end up holding the same value; every property below follows this pattern.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property


    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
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

    Private _NivelInforme As String

    Public Property NivelInforme() As String
        Get
            Return _NivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _NivelInforme = value
        End Set
    End Property


    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("NivelInforme").Value = IdNivel
    End Sub

    Private _idSitioSeleccionado As String

    Public Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property


    Protected Sub InicializarSitio(ByVal IdSitio As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitio
    End Sub


#End Region

    ''' <summary>
    ''' The sender is the processing instance of the report, so the data source is bound there
    ''' rather than on the report definition.
    ''' </summary>
    Private Sub ReporteIADetalaldoArea_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim DaoInf As New audDaoInformeAuditoria()
        Dim dsAreas As DataSet = DaoInf.ConsultarAreasParaInforme(Me.IdEstudio, Me.IdSitioSeleccionado)
        Dim dt As New DataTable("Table")

        ' Merging into the empty table copies the schema and rows of the first result table,
        ' whatever its name, into a table named "Table".
        dt.Merge(dsAreas.Tables(0))

        ' DataMember must match the "Table" name given to dt above.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

End Class
