' Supplies the detailed audit-opinion report from the internal-control opinion query and exposes
' two shared functions returning localized titles. On NeedDataSource the handler reads the report
' parameters, queries the data access object and binds the report to a copy of the first result
' table.
Imports System.Runtime.Serialization
Imports Com.Alvozo.AccesoDatosImpl
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Partial Public Class OpinionAuditoriaDetallado
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
    Public  Shared Function TituloOpinionAuditoria() As String
        Return My.Resources.Idioma.opinioninformedetalladoCI

    End Function

     
  Public  Shared Function TituloSituacionPEporER() As String
        Return My.Resources.Idioma.SituacionPEporERdetalladoCI

    End Function
    Protected Sub opinioninformedetalladoCI_NeedDataSource(ByVal sender As Object,   ByVal e As EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport As Processing.Report = CType(sender, Processing.Report)

        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno

        ' The scope is fixed at "G" and "ER" with the three numeric filters at 0.
        Dim dataSet As DataSet = dao.ConsultaropinionControlInterno(IdEtapa, IdEstudio, "G", 0, 0, 0,"ER")

        Dim dataTable As New DataTable("Table")
        ' Merging into a table named "Table" gives the rows a known name, which the DataMember set
        ' below must match.
        dataTable.Merge(dataSet.Tables(0))

        'Set the report data source to the new data table.
        processingReport.DataMember = "Table"
        processingReport.DataSource =  dataTable

    End Sub

End Class
