' Supplies a Telerik report with its data at run time: the report reads the IdEmpresa and
' IdEstudio parameters and loads estimated hours through audDaoDuracionEstimada. Its shared
' functions return texts from the Idioma resources.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data.SqlClient


Partial Public Class DuracionEstimada
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared Function fechaInicio() As String
        Return My.Resources.Idioma.FechaInicio
    End Function

    Public Shared Function fechaFin() As String
        Return My.Resources.Idioma.FechaFin
    End Function

    Public Shared Function HorasEstimadas() As String
        Return My.Resources.Idioma.HorasReq
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    Public Shared Function subReporteDuracionEstimada() As String
        Return My.Resources.Idioma.Duracionestimada
    End Function

    ''' <summary>
    ''' The sender is the processing instance of the report, so the data source is set on that
    ''' instance.
    ''' </summary>
    Protected Sub Duracionestimada_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()


        Dim DS As DataSet
        Dim DT As DataTable
        Dim objDaoDurac = New audDaoDuracionEstimada
        ' CInt throws if a parameter's text is not an integer.
        DS = objDaoDurac.ConsultarHorasEstimadas(CInt(idEmpresa), CInt(idEstudio))
        DT = New DataTable("Table")
        Dim dtTable As DataTable = DT
        ' Merge copies the first returned table into a table named "Table", which matches the
        ' DataMember set below.
        dtTable.Merge(DS.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtTable

    End Sub

End Class
