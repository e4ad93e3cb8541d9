Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Escenarios de riesgo de un tipo; los de proceso (tipo 4) son los del estudio.
''' </summary>
Partial Public Class ReporteEscenarios
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Leaving DataSource as Nothing makes the report ask for data through NeedDataSource at
    ''' processing time.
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
            ' Each setter writes its report parameter before the field, and all three parameters
            ' are read back in the handler.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idTipoEscenario As Integer
    Public Property IdTipoEscenario() As Integer
        Get
            Return _idTipoEscenario
        End Get
        Set(ByVal value As Integer)
            ' The scenario type chooses the query in the handler; type 4 also needs IdEstudio to
            ' be set.
            InicializarTipoEscenario(value)
            _idTipoEscenario = value
        End Set
    End Property

    Protected Sub InicializarTipoEscenario(ByVal IdTipoEscenario As Integer)
        Me.ReportParameters("IdTipoEscenario").Value = IdTipoEscenario
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The study id is used only when the scenario type is 4.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Localized labels for the title and column headers.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteEscenarios
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    Private Sub ReporteEscenarios_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' All three parameters are turned into text here, even when the branch below does not use
        ' the study.
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdTipoEscenario As String = processingReport.Parameters("IdTipoEscenario").ToString()
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsEscenario
        ' The type is compared as text: "4" takes the process branch, which also filters by study,
        ' and any other value, including "04", lists the company's scenarios of that type without
        ' the study. Example: type 2 and company 10 call ConsultarEscenarios(2, 10).
        ' CInt(IdEstudio) runs only in the process branch.
        If IdTipoEscenario <> "4" Then
            ds = servicio.ConsultarEscenarios(CInt(IdTipoEscenario), CInt(IdEmpresa))
        Else
            ds = servicio.ConsultarEscenariosPorProceso(CInt(IdTipoEscenario), CInt(IdEmpresa), CInt(IdEstudio))
        End If

        ' Whichever branch ran, the DsEscenario's first table is copied into the "Table" named by
        ' DataMember.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
