' Fills the objective text of the detailed internal-control report: when the report requests data,
' the handler passes the study, company and stage parameters to Objetivo, which looks up a stored
' objective or falls back to a resource text. The shared functions can be called without a report
' instance.
Imports Com.Alvozo.AccesoDatosImpl
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Partial Public Class ItemUnoCIDetallado
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
    Public  Shared Function TituloItemUnoCI() As String
        Return My.Resources.Idioma.objetivoTablaCIDetallado

    End Function
    ''' <summary>
    ''' Only the first row of the first table is read, and an empty result or a null
    ''' objetivoevaluacionCI both yield the default resource text.
    ''' </summary>
    Public shared Function Objetivo(ByVal idEmpresa As Int32, ByVal IdEstudio As Int32, ByVal IdSitio As Int32, ByVal idEtapa As String, ByVal idArea As Int32, ByVal NivelInforme As String) As String
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim ds As DataSet

       

        ds = dao.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, IdSitio, idArea, NivelInforme, "")
        Dim Texto As String = ""
        If ds.Tables(0).Rows.Count > 0 Then
            If Not (IsDBNull(ds.Tables(0).Rows(0).Item("objetivoevaluacionCI"))) Then
                Texto = ds.Tables(0).Rows(0).Item("objetivoevaluacionCI")
            Else
                Texto = My.Resources.Idioma.TextoObjetivoEvaluacionControlInterno
            End If

        Else
            Texto = My.Resources.Idioma.TextoObjetivoEvaluacionControlInterno
        End If
        Return Texto
    End Function

    
Protected Sub InformeDetalladoCI_NeedDataSource(  ByVal sender As Object,  ByVal e As EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport As Processing.Report = CType(sender, Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()
        ' Site and area are fixed at 0 and the level at "CI", and the string parameters are
        ' converted implicitly to the Int32 arguments.
        TxtObjetivo.Value = Objetivo(IdEmpresa, IdEstudio, 0,IdEtapa,0,"CI")

    End Sub
End Class
