' Supplies a Telerik subreport with the audited areas for one study and stage, plus localized
' header text from shared functions. Setting IdEstudio writes the value into the report parameter.
' When the report is processed, NeedDataSource reads the IdEstudio and IdEtapa parameters, runs
' the area query and binds its first table.
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria


Partial Public Class SubreporteAreasPruebasCumplimiento
    Inherits Telerik.Reporting.Report
    Public Sub New()
        Me.InitializeComponent()
        ' A null DataSource lets NeedDataSource run and supply the data.
        Me.DataSource = Nothing
    End Sub

    Public Shared Function Areas() As String
        Return My.Resources.Idioma.AreasAuditadas
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer


        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter, not the field, is what NeedDataSource reads.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio

    End Sub
    Private Sub SubreporteAreasPruebasCumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' CInt below throws if this text is not numeric.
        Dim valorIdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()
        Dim dao As New audDaoCartaAuditoria()
        Dim dsResultado As DataSet = dao.ConsultarAreasParaInforme(CInt(valorIdEstudio), IdEtapa, "")


        Dim DtResultado As New DataTable("Table")
        ' Merge copies the first result table into one named "Table", matching DataMember; with no
        ' result tables, Tables(0) throws.
        DtResultado.Merge(dsResultado.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = DtResultado
    End Sub

End Class
