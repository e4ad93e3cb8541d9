Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Funcionarios de la empresa.
''' </summary>
Partial Public Class ReporteFuncionarios
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' The report starts with no data. Telerik raises NeedDataSource only while DataSource is
        ' Nothing, so the handler below fills it on each rendering.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' Setting the property writes the IdEmpresa report parameter, and that parameter is what the
    ''' handler queries by; the field only keeps the value for the getter.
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteFuncionarios
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Funcionario() As String
        Return My.Resources.Idioma.Funcionario
    End Function

    ''' <summary>
    ''' Works on the processing report passed as sender, so the data it attaches belongs to that
    ''' rendering only.
    ''' </summary>
    Private Sub ReporteFuncionarios_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsFuncionario = servicio.ConsultarFuncionarios(CInt(IdEmpresa))

        ' The rows of the first table of the DsFuncionario result are merged into a table named
        ' "Table" so that they match DataMember.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
