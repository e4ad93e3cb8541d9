' Telerik report that, when it needs data, loads the audit objectives selected for a company and
' study through the data-access object and binds them as its source, while shared functions supply
' localized label text.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class ObjetivosAuditoriaSeleccionados
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Each shared function returns a string from the Idioma resources for use as report label
    ''' text.
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function objetivo() As String
        Return My.Resources.Idioma.objetivoAuditoria
    End Function
    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    Public Shared Function subReporteobjetivosAuditoria() As String
        Return My.Resources.Idioma.ObjetivosAuditoria
    End Function

    Protected Sub ObjetivosAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim strId_Empresa As String
        Dim strIdEstudio As String
        ' Both parameters are read by name from the processing report and converted with ToString
        ' before being passed to the query.
        strIdEstudio = processingReport.Parameters("IdEstudio").ToString()
        strId_Empresa = processingReport.Parameters("IdEmpresa").ToString()

        Dim objdaoAuditoria As New audDaoObjetivosAuditoria
        Dim ds As DataSet
        ds = objdaoAuditoria.CargarObjetivosAuditoriaSeleccionados(strId_Empresa, strIdEstudio)

        Dim dtb As DataTable
        ' Only the first table of the returned DataSet is merged into a new table named Table, so
        ' the DataSet must hold at least one table.
        dtb = New DataTable("Table")
        dtb.Merge(ds.Tables(0))


        ' DataMember names the merged table so the report binds to it.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtb
    End Sub
End Class
