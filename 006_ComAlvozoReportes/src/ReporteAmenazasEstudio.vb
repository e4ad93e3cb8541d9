Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos

''' <summary>
''' Amenazas del estudio con su detalle y la alternativa de tratamiento elegida.
''' </summary>
Partial Public Class ReporteAmenazasEstudio
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing DataSource after InitializeComponent makes Telerik raise NeedDataSource while the
    ''' report is processed, so the rows always come from the handler below and not from a designer
    ''' binding.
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
            ' The report parameter is written before the backing field, so if that write throws,
            ' the field keeps its old value; the data handler reads only the parameter.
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

    ''' <summary>
    ''' These shared functions return the title and column headers from the resources, resolved for
    ''' the current UI culture, so the printed labels follow that language.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteAmenazas
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    Public Shared Function Alternativa() As String
        Return My.Resources.Idioma.AlternativaDeManejo
    End Function

    Private Sub ReporteAmenazasEstudio_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The parameter value is taken as text, and CInt below throws on an empty or non-numeric
        ' value.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet = dao.ReporteEstudioAmenazaPoridEstudio(CInt(IdEstudio))

        ' Merge copies the schema and rows of the DAO's first table into a standalone table named
        ' "Table", which DataMember then selects; an empty result still gives the columns but no
        ' detail rows.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
