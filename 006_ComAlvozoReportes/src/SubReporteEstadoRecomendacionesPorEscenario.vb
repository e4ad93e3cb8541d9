Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' Estado de atención de las recomendaciones del seguimiento, por escenario de riesgo.
''' </summary>
Partial Public Class SubReporteEstadoRecomendacionesPorEscenario
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared so that NeedDataSource loads the rows. No setters are defined in this
    ''' class, so IdEstudio, TipoSeguimiento and TipoResponsabilidad must be supplied by whatever
    ''' hosts it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Shared captions, each from the Idioma resources.
    ''' </summary>
    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function Recomendacion() As String
        Return My.Resources.Idioma.Recomendacion
    End Function

    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    Public Shared Function EstadoAtencion() As String
        Return My.Resources.Idioma.EstadoAtencion
    End Function

    Protected Sub EstadoRecomendacionesPorEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim audDaoEjecucionSeguimientoReporte As New audDaoEjecucionSeguimiento
        Dim dsEstadoRecomendaciones As DataSet
        Dim dtEstadoRecomendaciones As DataTable
        Dim idEstudio, tipoResponsabilidad, tipoSeguimiento As String

        ' Parameters are read as text. IdEstudio is converted with CInt at the call, so a
        ' non-numeric or empty value throws InvalidCastException.
        idEstudio = processingReport.Parameters("IdEstudio").ToString
        tipoSeguimiento = processingReport.Parameters("TipoSeguimiento").ToString
        ' The DAO takes the responsibility type before the follow-up type, which is the reverse of
        ' the order in which they are read here. Keep that order if the call changes.
        tipoResponsabilidad = processingReport.Parameters("TipoResponsabilidad").ToString
        ' "S" deja fuera las recomendaciones ya implantadas, como en el subreporte por sitio de prueba.
        dsEstadoRecomendaciones = audDaoEjecucionSeguimientoReporte.ReporteEstadoRecomendacionesporEscenario(CInt(idEstudio), tipoResponsabilidad, tipoSeguimiento, "S")

        ' The rows are merged into a new table named "Table" to match DataMember. An empty result
        ' gives an empty subreport.
        dtEstadoRecomendaciones = New DataTable("Table")
        dtEstadoRecomendaciones.Merge(dsEstadoRecomendaciones.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtEstadoRecomendaciones
    End Sub

End Class
