Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Amenazas que ocurren en cada escenario de riesgo y área organizacional (dependencia) del estudio.
''' </summary>
Partial Public Class ReporteAmenazasEscenarioDependencia
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is unset. Clearing it lets the
        ' handler below build the scenario-area-threat rows.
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
            ' Fills the IdEstudio report parameter, which the data handler reads back from the
            ' processing report.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Shared user functions for report expressions. They return the localized title and the three
    ''' column captions.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteAmenazasEscenariosDependencias
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function AreaOrganizacional() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Private Sub ReporteAmenazasEscenarioDependencia_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The study id arrives as text and is converted with CInt for each call that needs it. A
        ' non-numeric value raises an exception.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' The stage-two service lists scenarios and areas, and the stage-three service answers
        ' which threats occur in a given scenario and area pair.
        Dim servicioTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ' Both lists are loaded once, before the loops, so only the threat lookup is repeated.
        Dim escenarios As DsEstudioEscenario = servicioDos.ConsultarEscenariosPorIdEstudio(CInt(IdEstudio))
        Dim areas As DsEstudioArea = servicioDos.ConsultarAreasPorIdEstudio(CInt(IdEstudio))

        Dim ds As New DataSet
        ' relacion is built in memory with three text columns, holding one row per threat found in
        ' a scenario-area pair.
        Dim relacion As DataTable = ds.Tables.Add("Table")
        relacion.Columns.Add("descripcionEscenario", GetType(String))
        relacion.Columns.Add("nombreArea", GetType(String))
        relacion.Columns.Add("descripcionAmenaza", GetType(String))
        ' Every scenario of the study is paired with every area, and each pair costs one
        ' stage-three call. For example, 3 scenarios and 4 areas mean 12 calls, and a pair with no
        ' threats adds no row.
        For Each escenario As DsEstudioEscenario.TblEstudioEscenarioRow In escenarios.TblEstudioEscenario
            For Each area As DsEstudioArea.TblEstudioAreaRow In areas.TblEstudioArea
                For Each fila As DsEscenarioArea.TblEscenarioAreaRow In servicioTres.ConsultarAmenazasEnEscenarioAndDependencia(escenario.idEstudioEscenario, area.idEstudioArea).TblEscenarioArea
                    ' descripcionAmenaza is read by column name through the untyped indexer of the
                    ' result row, so a null value is stored as DBNull.
                    relacion.Rows.Add(escenario.descripcionEscenario, area.nombreArea, fila("descripcionAmenaza"))
                Next
            Next
        Next

        ' Copies relacion into a new table named Table, matching the DataMember assigned next.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
