' Telerik report that lists the scenarios of one study. Shared functions return label text from
' the Idioma resources for the report layout. When the report asks for data, the handler reads the
' IdEstudio parameter, queries the scenarios of that study, copies the first result table into a
' table named "Table" and binds it as the report's data.
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos

Partial Public Class EscenariosSeleccionados
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The label functions read the Idioma resources on every call, so the text follows the current
    ''' resource culture.
    ''' </summary>
    Public Shared Function Id() As String
        Id = My.Resources.Idioma.Id
    End Function

    Public Shared Function Escenario() As String
        Escenario = My.Resources.Idioma.Escenario
    End Function

    Public Shared Function Detalle() As String
        Detalle = My.Resources.Idioma.Detalle
    End Function

    Public Shared Function NoInformacion() As String
        NoInformacion = My.Resources.Idioma.NoInformacion
    End Function

    Public Shared Function subReporteEscenariosSeleccionados() As String
        subReporteEscenariosSeleccionados = My.Resources.Idioma.AlcanceAuditoria
    End Function

    Public Shared Function subTituloEscenariosSeleccionados() As String
        subTituloEscenariosSeleccionados = My.Resources.Idioma.subTituloEscenariosSeleccionados
    End Function


    Protected Sub EscenariosSeleccionados_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim Ide As String = processingReport.Parameters("IdEstudio").ToString
        Dim Idem As String = processingReport.Parameters("IdEmpresa").ToString
        Dim DaoEstudioEscenario As DaoEstudioEscenario = New DaoEstudioEscenario
        ' CInt throws if the IdEstudio parameter is not numeric text.
        Dim DataSet As DataSet = DaoEstudioEscenario.ConsultarEscenariosPorIdEstudio(CInt(Ide), "")

        ' Merging into a table named "Table" gives DataMember a fixed name to bind to, whatever
        ' the query names its own table.
        Dim dataTbla As New DataTable("Table")
        dataTbla.Merge(DataSet.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dataTbla

    End Sub
End Class
