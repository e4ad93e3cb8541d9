' Fills a Telerik report of assigned auditors. The NeedDataSource handler reads the company and
' study parameters and loads the assignments through the data-access class. It then binds the
' first result table as the report's data. Shared functions expose localized label texts from the
' Idioma resources.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Data
Partial Public Class AuditoresAsignados
    Inherits Telerik.Reporting.Report


    ''' <summary>
    ''' Each shared function returns one resource string from the current culture's Idioma
    ''' resources, with no other logic.
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Auditor() As String
        Return My.Resources.Idioma.Auditor
    End Function
    Public Shared Function Responsabilidad() As String
        Return My.Resources.Idioma.Responsabilidad
    End Function
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.PorcentajeHoras
    End Function
    Public Shared Function CostoHora() As String
        Return My.Resources.Idioma.CostoHoras
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    Public Shared Function subReporteAuditoresAsignados() As String
        Return My.Resources.Idioma.auditoresAsignados

    End Function


    Public Sub New()
        Me.InitializeComponent()
    End Sub


    Protected Sub AuditoresAsignados_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Parameters are read as text and converted later with CInt, so a non-numeric value throws
        ' there.
        Dim IdEstudio = processingReport.Parameters.Item("IdEstudio").ToString
        Dim IdEmpresa = processingReport.Parameters.Item("IdEmpresa").ToString


        Dim objEjecutarDao = New audDaoAsignaResponsabilidades
        Dim dsEjecutarAuditoria = objEjecutarDao.consultarAsignaciondeResponsabilidades(CInt(IdEmpresa), CInt(IdEstudio))
        ' The table name "Table" must equal the DataMember set below, or the report would find no
        ' matching member.
        Dim dtEjecutarAuditoria = New DataTable("Table")
        dtEjecutarAuditoria.Merge(dsEjecutarAuditoria.Tables(0)) 'carga directamente al reporte llenado el dataset

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtEjecutarAuditoria


    End Sub


End Class
