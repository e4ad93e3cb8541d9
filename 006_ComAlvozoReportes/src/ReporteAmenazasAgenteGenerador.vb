Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Amenazas del estudio de cada agente generador.
''' </summary>
Partial Public Class ReporteAmenazasAgenteGenerador
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is unset. Clearing it lets the
        ' handler below build the agent-threat rows.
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
        Return My.Resources.Idioma.ReporteAmenazasAgenteGenerador
    End Function

    Public Shared Function Agente() As String
        Return My.Resources.Idioma.Agente
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Private Sub ReporteAmenazasAgenteGenerador_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Agent rows come from the inherent-risk-by-agent query. Only their idAgente and
        ' nombreAgente are used here.
        Dim agentes As DsEstudioAmenazaAgente = servicioDos.ConsultarRiesgoInherentePorAgenteGenerador(CInt(IdEstudio))

        Dim ds As New DataSet
        Dim relacion As DataTable = ds.Tables.Add("Table")
        relacion.Columns.Add("nombreAgente", GetType(String))
        relacion.Columns.Add("descripcionAmenaza", GetType(String))
        ' riesgoInherente is declared as String, so whatever value the service returns is stored
        ' in its text form.
        relacion.Columns.Add("riesgoInherente", GetType(String))
        For Each agente As DsEstudioAmenazaAgente.TblEstudioAmenazaAgenteRow In agentes.TblEstudioAmenazaAgente
            ' The service is called once for each agent, and an agent with no threats adds no
            ' rows. For example, agent X with two threats and agent Y with none give two rows,
            ' both for X.
            For Each amenaza As DsEstudioAmenaza.TblEstudioAmenazaRow In servicioDos.ConsultarAmenazasPorAgenteGenerador(CInt(IdEstudio), agente.idAgente).TblEstudioAmenaza
                ' nombreAgente and riesgoInherente are read by name through the untyped indexer. A
                ' null value therefore arrives as DBNull and is stored as such, instead of raising
                ' the exception a typed getter would raise.
                relacion.Rows.Add(agente("nombreAgente"), amenaza.descripcionAmenaza, amenaza("riesgoInherente"))
            Next
        Next

        ' Copies relacion into a new table named Table, matching the DataMember assigned next.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
