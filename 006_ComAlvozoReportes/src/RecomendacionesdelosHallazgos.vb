Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Subreporte con las recomendaciones de un hallazgo (IdHallazgo llega de =Fields.IdHallazgo del
''' reporte que lo contiene).
''' </summary>
Partial Public Class RecomendacionesdelosHallazgos
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Leaving DataSource unset makes Telerik raise NeedDataSource. That handler then loads the
        ' recommendations for each IdHallazgo the containing report passes in.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Public Shared functions of a Telerik report class can be called from its expressions. This
    ''' one and the three below return the resource text for the current culture.
    ''' </summary>
    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Recomendacion() As String
        Return My.Resources.Idioma.Recomendacion
    End Function

    Public Shared Function Prioridad() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    Protected Sub RecomendacionesdelosHallazgos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' IdHallazgo stays text and goes to the DAO as it is, with an empty string as the second
        ' argument.
        Dim IdHallazgo As String = processingReport.Parameters("IdHallazgo").ToString

        Dim dao As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos()
        Dim ds As DataSet = dao.ConsultarrecomendacionesHallazgos(IdHallazgo, "")
        Dim dtRecomendaciones As New DataTable("Table")
        ' Copies the first result table into one named Table, matching the DataMember set below.
        ' The DAO's DataSet must contain at least one table.
        dtRecomendaciones.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtRecomendaciones
    End Sub

End Class
