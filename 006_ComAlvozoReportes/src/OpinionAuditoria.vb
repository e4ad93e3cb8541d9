' Builds the audit-opinion section of a Telerik report. The title comes from a localized resource.
' When data is needed, the handler reads the report parameters, queries the opinion rows, copies
' the first result table into a table named "Table" and binds it to the processing report.
Imports System.Data.OleDb
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Data
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing


Partial Public Class OpinionAuditoria

    Public Sub New()
        MyBase.New()

        'This call is required by the Telerik Reporting Designer.
        InitializeComponent()

    End Sub

    Public Shared Function TituloOpinionAuditoria() As String
        Return My.Resources.Idioma.OpinionAuditoriaPruebas
    End Function


    Protected Sub OpinionAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim idEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim idEmpresa As String = processingReport.Parameters("IdEmpresa").ToString
        Dim idEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim idNivelInforme As String = processingReport.Parameters("NivelInforme").ToString
        Dim idSitioCas As String = processingReport.Parameters("IdSitio").ToString
        Dim idAreaOpi As String = processingReport.Parameters("IdArea").ToString

        Dim dsOpinionAuditor As DataSet
        Dim dtOpinionAuditor As DataTable

        Dim objDaoOpinion As New AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        ' The study, site and area parameters go through CInt, so non-numeric text throws here.
        ' The stage and report level are passed as text.
        dsOpinionAuditor = objDaoOpinion.ConsultaropinionPruebas(idEtapa, CInt(idEstudio), idNivelInforme, CInt(idSitioCas), CInt(idAreaOpi))
        ' Merging into a new table named "Table" fixes the table name whatever the query returned.
        ' That name must match the DataMember set below.
        dtOpinionAuditor = New DataTable("Table")
        dtOpinionAuditor.Merge(dsOpinionAuditor.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtOpinionAuditor


    End Sub
End Class
