Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Amenazas de un escenario de riesgo en cada nivel de riesgo inherente.
''' </summary>
Partial Public Class ReportePerfileriesgoInherentePorEscenarioNivel2
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' The constructor leaves DataSource as Nothing, so the engine asks NeedDataSource for rows at
    ''' render time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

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
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEscenario As Integer
    ''' <summary>
    ''' IdEscenario selects the one scenario this second level breaks down; the handler reads it
    ''' together with IdEstudio.
    ''' </summary>
    Public Property IdEscenario() As Integer
        Get
            Return _idEscenario
        End Get
        Set(ByVal value As Integer)
            InicializarEscenario(value)
            _idEscenario = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the IdEscenario parameter. Processing reads the parameter, so the private field only
    ''' backs the getter.
    ''' </summary>
    Protected Sub InicializarEscenario(ByVal IdEscenario As Integer)
        Me.ReportParameters("IdEscenario").Value = IdEscenario
    End Sub

    ''' <summary>
    ''' Shared title and column captions from the Idioma resources.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReportePerfilRiesgosInherentePorEscenarioNivel2
    End Function

    Public Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.NivelRiesgo
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    ''' <summary>
    ''' For one study and one scenario, loads the rows per inherent risk level and binds them to the
    ''' processing report in sender.
    ''' </summary>
    Private Sub ReportePerfileriesgoInherentePorEscenarioNivel2_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        ' Both ids are read as text and turned into integers with CInt in the call below. A null
        ' parameter throws at ToString, and non-numeric text throws at CInt.
        Dim IdEscenario As String = processingReport.Parameters("IdEscenario").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim ds As DsEstudioAmenazaEscenario = servicio.ConsultarNivelRiesgoInherentePorEscenario(CInt(IdEstudio), CInt(IdEscenario))

        ' A fresh table named Table receives the first result table by Merge, so the DataMember
        ' set next finds it.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
