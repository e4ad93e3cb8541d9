Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR

''' <summary>
''' Catálogo de activos que las amenazas pueden impactar en la empresa, con su valor.
''' </summary>
Partial Public Class ReporteActivoImpactado
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is unset, so clearing it here routes
        ' loading through ReporteActivoImpactado_NeedDataSource.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' This backing field only mirrors the setter. The value the data handler uses comes from the
    ''' IdEmpresa report parameter.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The value is first pushed into the IdEmpresa report parameter and then stored. The
            ' handler reads the parameter from the processing report, so setting this property is
            ' how a caller picks the company.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' A shared user function for report expressions that returns the localized title. The three
    ''' below do the same for the column captions.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteActivoImpactado
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Activo() As String
        Return My.Resources.Idioma.Activo
    End Function

    Public Shared Function Valor() As String
        Return My.Resources.Idioma.Valor
    End Function

    Private Sub ReporteActivoImpactado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The parameter is read as text and turned into an Integer with CInt for the DAO. A
        ' non-numeric value raises an exception.
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        Dim dao As New DaoActivoImpactado
        Dim ds As DataSet = dao.ConsultarActivoImpactadoPoridEmpresa(CInt(IdEmpresa))

        Dim tabla As New DataTable("Table")
        ' Copies the DAO's first table into a new table named Table, matching the DataMember
        ' assigned next.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
