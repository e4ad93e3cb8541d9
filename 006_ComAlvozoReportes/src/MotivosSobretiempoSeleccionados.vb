Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Subreporte de AvanceAuditoriaporEtapa: los motivos de sobretiempo elegidos para la empresa, el
''' estudio y la etapa.
''' </summary>
Partial Public Class MotivosSobretiempoSeleccionados
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' The IdEmpresa, IdEstudio and IdEtapa parameters read in NeedDataSource are defined by
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' A null DataSource makes Telerik fire NeedDataSource each time this subreport is
        ' processed.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Report expressions call these Shared functions for localized headings; this one returns the
    ''' subreport title.
    ''' </summary>
    Public Shared Function MotivosSobretiempo() As String
        Return My.Resources.Idioma.subReporteMotivosSobreTiempo
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    ''' <summary>
    ''' sender is the processing instance of the subreport, so the parameters passed in by the
    ''' parent report are read from it.
    ''' </summary>
    Private Sub MotivosSobretiempoSeleccionados_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' ToString is called without parentheses, which VB allows; the result is text that CInt
        ' converts in the call below.
        Dim IdEmpresa = processingReport.Parameters("IdEmpresa").ToString
        Dim IdEstudio = processingReport.Parameters("IdEstudio").ToString
        Dim IdEtapa = processingReport.Parameters("IdEtapa").ToString

        Dim dao As New audDaoMotivosSobretiempo
        ' IdEmpresa and IdEstudio must be numeric text such as "3" for CInt, while IdEtapa goes
        ' through as text; only ds.Tables(0) is copied into the table named "Table".
        Dim ds As DataSet = dao.ReporteMotivosSeleccionados(CInt(IdEmpresa), CInt(IdEstudio), IdEtapa)
        Dim dtResult As New DataTable("Table")
        dtResult.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtResult
    End Sub

End Class
