Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Perfil de riesgo inherente del estudio por escenario de riesgo.
''' </summary>
Partial Public Class ReportePerfileriesgoInherentePorEscenario
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' The report starts without data; NeedDataSource supplies it when processing begins.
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
    ''' <summary>
    ''' Writes the IdEstudio parameter, the only value the handler below uses.
    ''' </summary>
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

    ''' <summary>
    ''' Shared caption functions backed by the Idioma resources, usable without an instance.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReportePerfilRiesgosInherentePorEscenario
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function SignificadoRI() As String
        Return My.Resources.Idioma.SignificadoRI
    End Function

    ''' <summary>
    ''' Top level of the scenario drill-down: loads inherent risk per risk scenario for the study
    ''' and binds it to the processing instance in sender.
    ''' </summary>
    Private Sub ReportePerfileriesgoInherentePorEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' ToString throws on a null value, and CInt, in the next call, throws on text that is not
        ' an integer.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' The stage-two service is looked up each time the handler runs, so every processing of
        ' the report queries it again.
        Dim ds As DsEstudioAmenazaEscenario = servicio.ConsultarRiesgoInherentePorEscenario(CInt(IdEstudio))

        ' The first result table is merged into a new table named Table, the name DataMember is
        ' set to next.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
