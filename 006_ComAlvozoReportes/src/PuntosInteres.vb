' Supplies the data and caption text for a Telerik report of PuntoInteres records. The shared
' functions return localized strings from the Idioma resources. The NeedDataSource handler reads
' the IdEmpresa and IdEstudio report parameters, queries the matching rows, and binds them to the
' report being processed.
Partial Public Class PuntosInteres
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function PuntoInteres() As String
        Return My.Resources.Idioma.PuntoInteres
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    ''' <summary>
    ''' Returns the same resource text as PuntoInteres.
    ''' </summary>
    Public Shared Function subReportePuntoInteres() As String
        Return My.Resources.Idioma.PuntoInteres
    End Function
    Protected Sub PuntosInteres_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEmpresa As String
        Dim idEstudio As String
        idEstudio = processingReport.Parameters("IdEstudio").ToString()
        ' CInt converts both values below, so a non-numeric parameter throws during processing.
        idEmpresa = processingReport.Parameters("IdEmpresa").ToString()
        Dim objConsultarPuntosInteres As New AccesoDatosImpl.audEjecutarAuditoria.audDaoPuntoInteres
        'Creamos nuestro objeto Table DataTable
        Dim dtsTablaPuntos As DataSet = objConsultarPuntosInteres.ConsultarPuntosdeInteres(CInt(idEmpresa), CInt(idEstudio))
        ' Only the first result table is copied, into a table named "Table" to match DataMember.
        Dim tabla As DataTable = New DataTable("Table")
        tabla.Merge(dtsTablaPuntos.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub
End Class
