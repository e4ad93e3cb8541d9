Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Historial de las copias completas de la base de datos.
''' </summary>
Partial Public Class CopiascompletasBDAudiRisk
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing the data source leaves NeedDataSource as the only place the rows come from.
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
            ' Stores the company as a report parameter. The history query below takes no
            ' arguments, so this parameter does not narrow the rows.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Label texts from the Idioma resources for the current UI culture.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteHistorialBackups
    End Function

    Public Shared Function NombreBackup() As String
        Return My.Resources.Idioma.NombreBackup
    End Function

    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function

    Public Shared Function Fecha() As String
        Return My.Resources.Idioma.Fecha
    End Function

    Public Shared Function Usuario() As String
        Return My.Resources.Idioma.UsuarioRealizoBackup
    End Function

    ''' <summary>
    ''' Loads the full backup history and casts it to DataSet; a different returned type would raise
    ''' InvalidCastException. It then hands the first table to the report under the name "Table".
    ''' </summary>
    Private Sub CopiascompletasBDAudiRisk_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim dao As New audDaoBackups
        Dim ds As DataSet = CType(dao.consultarHistorialBackup(), DataSet)

        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
