Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Partial Public Class SubReporteEscenariosSeleccionados
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Called by the "=Id()" header expression in the designer; renaming breaks that binding.
    ''' </summary>
    Public Shared Function Id() As String

        Return My.Resources.Idioma.Id
    End Function


    ''' <summary>
    ''' Permite leer el resouce de Idioma con el fin de exportarlo a un resx
    ''' </summary>

    Public Shared Function Escenario() As String

        Return My.Resources.Idioma.Escenario
    End Function
    ''' <summary>
    ''' Permite leer el resouce de Idioma con el fin de exportarlo a un resx
    ''' </summary>

    Public Shared Function Detalle() As String

        Return My.Resources.Idioma.Detalle
    End Function

    ''' <summary>
    ''' Permite leer el resouce de Idioma con el fin de exportarlo a un resx
    ''' </summary>

    Public Shared Function NoInformacion() As String

        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Permite leer el resouce de Idioma con el fin de exportarlo a un resx
    ''' </summary>

    Public Shared Function SubTitulo() As String
        Return My.Resources.Idioma.EscenariosdelobjetodeEstudio
    End Function


    ''' <summary>
    ''' Permite leer el resouce de Idioma con el fin de exportarlo a un resx
    ''' </summary>

    Public Shared Function subReporteEscenariosSeleccionados() As String

        Return My.Resources.Idioma.AlcanceAuditoria
    End Function


    ''' <summary>
    ''' Cosulta me trae todos los escenarios seleccionados con los estudios
    ''' </summary>
    Protected Sub EscenariosSeleccionados_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report for this run, so the data source set
        ' below applies only to this rendering.
        Dim report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEstudio As String = report.Parameters.Item("IdEstudio").ToString()
        Dim idEmpresa As String = report.Parameters.Item("IdEmpresa").ToString()
        Dim daoEstudioEscenario As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioEscenario()

        ' CInt throws if the IdEstudio parameter value isn't numeric text.
        Dim dsEscenarios As DataSet = daoEstudioEscenario.ConsultarEscenariosPorIdEstudio(CInt(idEstudio), [String].Empty)

        ' Merging into a new table named "Table" gives a fixed name whatever the source table is
        ' called; DataMember below must use the same name.
        Dim tabla As New DataTable("Table")
        tabla.Merge(dsEscenarios.Tables(0))

        report.DataMember = "Table"
        report.DataSource = tabla


    End Sub
End Class
