' Telerik report that supplies its own data when the engine raises NeedDataSource, reading study
' and stage parameters and loading opinion rows into a table named "Table" bound as the report's
' data member. The shared functions return localized title text from resources.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class OpinionAuditoriaEjecutivo
    Inherits Telerik.Reporting.Report
    Sub New()
        InitializeComponent()

    End Sub

    Public Shared Function TituloOpinionAuditoria() As String
        Return My.Resources.Idioma.opinioninformedetalladoCI
    End Function

    Public Shared Function TituloSituacionPEporER() As String
        Return My.Resources.Idioma.SituacionPEporERdetalladoCI
    End Function

    Protected Sub opinioninformeejecutivoCI_NeedDataSource(sender As Object, e As EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()
        Dim objopinion As New audDaoOpinionAuditorControlInterno

        ' CInt throws if the IdEstudio parameter text is not numeric.
        Dim dsOpinion As DataSet = objopinion.ConsultaropinionControlInterno(IdEtapa, CInt(IdEstudio), "G", 0, 0, 0, "ER")
        Dim dtOpinion As New DataTable("Table")
        ' Merging into a new table named "Table" makes the DataMember below match, whatever the
        ' source table is called.
        dtOpinion.Merge(dsOpinion.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtOpinion
    End Sub
End Class
