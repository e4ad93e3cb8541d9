Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Resultados de la evaluación de cumplimiento de un sitio de prueba, una fila por amenaza.
''' </summary>
Partial Public Class SubReporteResultadosEvaluacionporSitioyAmenaza
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared so that the rows load in NeedDataSource.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Captions from the Idioma resources. Confiabilidad reads CumplimientoPorcent, and PEEtapa5,
    ''' PEEtapa7 and RREtapa7 read the PE and RR entries shown.
    ''' </summary>
    Public Shared Function Resultados() As String
        Return My.Resources.Idioma.ResultadosPruebas
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function

    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.CumplimientoPorcent
    End Function

    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function

    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function

    Private Sub SubReporteResultadosEvaluacionporSitioyAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' sender is assigned without CType. This is an implicit narrowing from Object, which
        ' compiles only with Option Strict Off.
        Dim processingReport As Telerik.Reporting.Processing.Report = sender
        ' IdEstudio is converted right away and IdSitio at the call, while IdEtapa stays text. The
        ' DAO expects study, then site, then stage.
        Dim IdEstudio As Integer = CInt(processingReport.Parameters("IdEstudio").ToString)
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim IdSitio As String = processingReport.Parameters("IdSitio").ToString

        Dim dao As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim ds As DataSet = dao.AmenazasporSitio(IdEstudio, CInt(IdSitio), IdEtapa)

        ' The result has one row per threat of the site, and it is merged into a new "Table" to
        ' match DataMember.
        Dim newTable As DataTable = New DataTable("Table")
        newTable.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = newTable
    End Sub

End Class
