Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Número de amenazas que relacionan cada escenario de riesgo con cada área organizacional del estudio.
''' </summary>
Partial Public Class ReporteRelacionEscenariosAreasOrganizacionales
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Layout and parameters come from InitializeComponent, which must run before the setters.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' DataSource is cleared so that the rows are built in NeedDataSource from the chosen
        ' study.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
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
            ' Setting IdEstudio changes the report parameter that the handler reads; the field
            ' only serves the getter.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteMatrizRelacionEscenarioAreasOrganizacionales
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function AreaOrganizacional() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    Private Sub ReporteRelacionEscenariosAreasOrganizacionales_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim servicioTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ' Scenarios and areas of the same study come from the stage-two service. The per-pair
        ' threat counts come from the stage-three service inside the loop.
        Dim escenarios As DsEstudioEscenario = servicioDos.ConsultarEscenariosPorIdEstudio(CInt(IdEstudio))
        Dim areas As DsEstudioArea = servicioDos.ConsultarAreasPorIdEstudio(CInt(IdEstudio))

        Dim ds As New DataSet
        ' The result table is built by hand. Its three column names are the field names the report
        ' receives.
        Dim relacion As DataTable = ds.Tables.Add("Table")
        relacion.Columns.Add("descripcionEscenario", GetType(String))
        relacion.Columns.Add("nombreArea", GetType(String))
        relacion.Columns.Add("totalAmenazas", GetType(Integer))
        ' Solo las parejas escenario - área que comparten alguna amenaza.
        For Each escenario As DsEstudioEscenario.TblEstudioEscenarioRow In escenarios.TblEstudioEscenario
            For Each area As DsEstudioArea.TblEstudioAreaRow In areas.TblEstudioArea
                ' One stage-three call per pair: for example, 4 scenarios and 5 areas mean 20
                ' calls. The total is the number of rows in TblEscenarioArea for that pair.
                Dim total As Integer = servicioTres.ConsultarAmenazasEnEscenarioAndDependencia(escenario.idEstudioEscenario, area.idEstudioArea).TblEscenarioArea.Count
                ' A pair with no threats adds no row. If either list is empty, the table ends up
                ' with columns but no rows.
                If total > 0 Then
                    relacion.Rows.Add(escenario.descripcionEscenario, area.nombreArea, total)
                End If
            Next
        Next

        Dim tabla As New DataTable("Table")
        ' The built table is copied into a fresh one named Table, as the other reports do, before
        ' binding.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
