Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete

''' <summary>
''' Comparación por área del riesgo residual antes y después de las pruebas de cumplimiento.
''' </summary>
Partial Public Class ComparacionRiesgoResidual
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Builds the layout, then clears the data source so the report gets its rows only from the
    ''' NeedDataSource handler when it is processed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the report parameter before the field. The data handler reads the
    ''' parameter, not this field, so the parameter is what selects the company.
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

    ''' <summary>
    ''' The parameter name must match the one read back in NeedDataSource.
    ''' </summary>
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

    ''' <summary>
    ''' Shared label texts taken from the Idioma resources, so they follow the current UI culture.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ComparacionRiesgosPruebas
    End Function

    Public Shared Function AreaOrganizacional() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function RiesgoAntesControles() As String
        Return My.Resources.Idioma.RiesgoAntesControles
    End Function

    Public Shared Function PorcentajeCumplimiento() As String
        Return My.Resources.Idioma.PorcentajeCumplimiento
    End Function

    Public Shared Function RiesgoDespuesControles() As String
        Return My.Resources.Idioma.RiesgoDespuesControles
    End Function

    ''' <summary>
    ''' Reads both parameters from the processing report passed as sender and converts them with
    ''' CInt. A non-numeric parameter value raises InvalidCastException before any query runs.
    ''' </summary>
    Private Sub ComparacionRiesgoResidual_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim dao As New audDaoInformeAuditoria
        Dim ds As DataSet = dao.ComparativoRiesgoResidual(CInt(IdEmpresa), CInt(IdEstudio), "")

        ' Merge copies the schema and rows of the first result table into a new table named
        ' "Table", which DataMember then names. Any further tables in the DataSet are ignored.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
