Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Referencias a papeles de trabajo de un diseño y plan de ejecución de pruebas (IdDisenno llega
''' de =Fields.idDisennoyPlanPruebas del reporte que lo contiene).
''' </summary>
Partial Public Class SubReporteReferenciasDisenoyPlanEjecucion
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared so that NeedDataSource loads the references at render time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Captions from the Idioma resources; Referencia uses the Referenciapapeltrabajo entry.
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Referencia() As String
        Return My.Resources.Idioma.Referenciapapeltrabajo
    End Function

    Public Shared Function Medio() As String
        Return My.Resources.Idioma.Medio
    End Function

    Protected Sub SubReporteReferenciasDisenoyPlanEjecucion_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' IdDisenno is bound by the containing report. It must be numeric text, because CInt
        ' throws on anything else, including an empty value.
        Dim IdDisenno As String = processingReport.Parameters("IdDisenno").ToString

        Dim dao As New audEjecutarAuditoria.audDaoReferenciaPlanEjecucionPruebas()
        ' References are queried for that one design, with "" as the second argument. The first
        ' result table is then merged into "Table" for DataMember.
        Dim dsReferencias As DataSet = dao.ConsultarReferenciasPlanEjecucion(CInt(IdDisenno), "")
        Dim dtReferencias As New DataTable("Table")
        dtReferencias.Merge(dsReferencias.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtReferencias
    End Sub

End Class
