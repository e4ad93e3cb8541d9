Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Tipos de impacto de la empresa.
''' </summary>
Partial Public Class TipoImpacto
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared so that the list loads in NeedDataSource.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' Unlike the other reports, this setter writes the "IdEmpresa" report parameter directly, with
    ''' no Inicializar helper, and then stores the field.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            Me.ReportParameters("IdEmpresa").Value = value
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Captions from the Idioma resources.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.TipoImpacto
    End Function

    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    Private Sub TipoImpacto_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The DAO call takes no arguments. The first table it returns is merged into "Table", the
        ' name DataMember is set to.
        Dim ds As DataSet = New DaoTipoImpacto().ListarTipoImpacto()

        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
