' A Telerik report whose filter values are set through public properties. Each setter first writes
' the value into the report parameter of the same name through a protected Inicializar helper,
' then stores it in a backing field that the getter returns. The shared PasoTres function maps a
' stage code to a localized text and needs no report instance.
Partial Public Class InFormeSeguimientoPruebas
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Backing fields hold the last value given to each property. Getters read these fields, not
    ''' ReportParameters, so a parameter changed directly on the collection is not seen through the
    ''' property.
    ''' </summary>
    Private _idEtapa As String
    Private _tipoSeguimiento As String
    Private _tipoResponsabilidad As String
    Private _etapaSeguimiento As String
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _nivelInforme As String
    Private _idSitioSeleccionado As String
    Private _idEstudioArea As Integer
    Private _idFechaCorte As Integer
    Public Sub New()
        InitializeComponent()
        ' Clears any data source assigned during InitializeComponent, so the report starts with
        ' nothing bound.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The parameter is written before the field, so if the parameter lookup throws, the
            ' field keeps its previous value.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' Looks up the parameter by its exact name, which must match a parameter defined on this
        ' report.
        Me.ReportParameters.Item("IdEtapa").Value = IdEtapa
    End Sub


    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters.Item("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property

    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters.Item("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    Public Property EtapaSeguimiento() As String
        Get
            Return _etapaSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarEtapaSeguimiento(value)
            _etapaSeguimiento = value
        End Set
    End Property

    Protected Sub InicializarEtapaSeguimiento(ByVal EtapaSeguimiento As String)
        Me.ReportParameters.Item("EtapaSeguimiento").Value = EtapaSeguimiento
    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' An Integer field starts at 0 until the setter runs, while the report parameter keeps
            ' whatever value it already had until then.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property


    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters.Item("IdEstudio").Value = IdEstudio
    End Sub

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
        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _nivelInforme = value
        End Set
    End Property


    Protected Sub InicializarNivel(ByVal NivelInforme As String)
        Me.ReportParameters.Item("NivelInforme").Value = NivelInforme
    End Sub

    Public Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property

    ''' <summary>
    ''' The site id is passed on as a String, unlike the numeric study and area ids, and no
    ''' conversion is done here.
    ''' </summary>
    Protected Sub InicializarSitio(ByVal IdSitioSeleccionado As String)
        Me.ReportParameters.Item("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarArea(value)
            _idEstudioArea = value
        End Set
    End Property

    Protected Sub InicializarArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters.Item("IdEstudioArea").Value = IdEstudioArea
    End Sub
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As Integer)
            InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property

    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters.Item("IdFechaCorte").Value = IdFechaCorte
    End Sub

    ''' <summary>
    ''' Returns the localized resource text for two specific stage codes and an empty string for any
    ''' other code.
    ''' </summary>
    Public Shared Function PasoTres(ByVal idEtapa As String) As String
        ' The empty default is what callers get for unknown codes; a Nothing argument compares as
        ' an empty string in VB, so it also yields "" instead of throwing.
        Dim resultado As String = ""
        ' An exact match on the whole six-character code is required, for example "040406" picks
        ' the first resource and "04040" matches neither branch.
        If (idEtapa = "040406") Then
            resultado = My.Resources.Idioma.Paso3E8PC
        ElseIf (idEtapa = "040407") Then
            resultado = My.Resources.Idioma.Paso3E8PS
        End If
        Return resultado
    End Function
End Class
