Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' Informe de auditoría consolidado por área: portada, contenido, carta, resultados consolidados y matriz de motivos por área.
''' </summary>
Partial Public Class ReporteIAConsolidadoArea
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Leaves the report itself unbound. Nothing in this class supplies data, only report
        ' parameters.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Each of the seven backing fields only serves its getter. The setters' lasting effect is the
    ''' report parameter of the same name.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so if that write throws, the field keeps
            ' its old value.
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

    ''' <summary>
    ''' From here on the values are strings, passed to their report parameters exactly as given,
    ''' Nothing included.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            ' Whatever text is given becomes the NivelInforme parameter value. No check against a
            ' set of allowed levels happens here.
            InicializarNivelInforme(value)
            _nivelInforme = value
        End Set
    End Property

    Protected Sub InicializarNivelInforme(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub

    Private _idSitioSeleccionado As String
    Public Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As String)
            ' The site id is kept as text, so no conversion or validation happens before it
            ' reaches the IdSitioSeleccionado parameter.
            InicializarSitioSeleccionado(value)
            _idSitioSeleccionado = value
        End Set
    End Property

    Protected Sub InicializarSitioSeleccionado(ByVal IdSitioSeleccionado As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub

    Private _idEstudioArea As String
    Public Property IdEstudioArea() As String
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As String)
            ' Like the site id, the area id stays a string, so numeric-looking values are passed
            ' on unparsed.
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property

    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As String)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    Private _ejecutivo As String
    Public Property Ejecutivo() As String
        Get
            Return _ejecutivo
        End Get
        Set(ByVal value As String)
            InicializarEjecutivo(value)
            _ejecutivo = value
        End Set
    End Property

    Protected Sub InicializarEjecutivo(ByVal Ejecutivo As String)
        Me.ReportParameters("Ejecutivo").Value = Ejecutivo
    End Sub

    ''' <summary>
    ''' Returns the localized ReporteInformeAuditoria text from the Idioma resources, resolved at
    ''' call time so it follows the current UI culture. It is Shared, so callers need no report
    ''' instance.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteInformeAuditoria
    End Function

End Class
