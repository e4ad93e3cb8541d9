Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Posición e impacto de cada categoría de riesgo del estudio según la evaluación Delphy.
''' </summary>
Partial Public Class ReporteRangosEvaluacionDelphy
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent must run first because it creates the IdEmpresa and IdEstudio parameters
    ''' that the setters below index by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Leaving DataSource empty makes the report ask for its data through NeedDataSource when
        ' it is processed.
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
            ' Assigning IdEstudio stores the value in the report parameter. That parameter, not
            ' the field, is what the data handler reads.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' This returns the same resource text as the title of ReporteResultadosEvaluacionDelphy.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteCategoriasRiesgo
    End Function

    Public Shared Function Prioridad() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    Public Shared Function CategoriaRiesgo() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.Impacto
    End Function

    Private Sub ReporteRangosEvaluacionDelphy_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only the study id is needed for this report. CInt below throws if the parameter text is
        ' not a whole number.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim ds As DsEstudioCategoria = servicioDos.ConsultarRangoImpactoDeCategoriasPorEstudio(CInt(IdEstudio))

        Dim tabla As New DataTable("Table")
        ' The first table of the typed result is copied into a new table named Table, which is the
        ' DataMember the report binds to.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
