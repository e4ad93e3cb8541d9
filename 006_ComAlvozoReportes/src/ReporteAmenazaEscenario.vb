Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Escenarios de riesgo asociados a cada amenaza del estudio.
''' </summary>
Partial Public Class ReporteAmenazaEscenario
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is unset. Clearing it lets
        ' ReporteAmenazaEscenario_NeedDataSource build the threat-scenario rows.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Pushes the value into the IdEmpresa report parameter before keeping it in the
            ' backing field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Fills the IdEstudio report parameter, which is the value the data handler reads back
            ' from the processing report.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Shared user functions for report expressions. They return the localized title and the two
    ''' column captions.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteAmenazasEscenario
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Private Sub ReporteAmenazaEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The study id arrives as text and is converted with CInt at each service call. A
        ' non-numeric value raises an exception.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' All threats of the study are loaded once and drive the outer loop.
        Dim amenazas As DsEstudioAmenaza = servicioDos.ConsultarAmenazasPorIdEstudio(CInt(IdEstudio))

        Dim ds As New DataSet
        ' relacion is built in memory with two text columns: the threat description and the
        ' scenario description.
        Dim relacion As DataTable = ds.Tables.Add("Table")
        relacion.Columns.Add("descripcionAmenaza", GetType(String))
        relacion.Columns.Add("descripcionEscenario", GetType(String))
        ' El escenario está asociado a la amenaza cuando tiene relación (idEstudioAmenazaEscenario distinto de cero).
        For Each amenaza As DsEstudioAmenaza.TblEstudioAmenazaRow In amenazas.TblEstudioAmenaza
            ' The service is called once for each threat, with the threat's idEstudioAmenaza and
            ' the study id, to get the scenario rows for that threat.
            For Each escenario As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow In servicioDos.ConsultarEscenariosAmenaza(amenaza.idEstudioAmenaza, CInt(IdEstudio)).TblEstudioAmenazaEscenario
                ' The null check comes first and AndAlso short-circuits, so the typed getter,
                ' which throws on DBNull, is never read for an unlinked scenario. For example, ids
                ' 8, 0 and null yield one row, for scenario 8.
                If Not escenario.IsidEstudioAmenazaEscenarioNull AndAlso escenario.idEstudioAmenazaEscenario <> 0 Then
                    relacion.Rows.Add(amenaza.descripcionAmenaza, escenario.descripcionEscenario)
                End If
            Next
        Next

        ' Copies relacion into a new table named Table, matching the DataMember assigned next.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
