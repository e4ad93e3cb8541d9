' Telerik report whose public properties each forward their value to the report parameter of the
' same name, then cache it in a private field. A caller sets the properties before rendering, and
' the parameters carry the values into the report. Getters return only the cached field, never the
' parameter's current value. The constructor builds the designed layout first and then clears the
' data source. A shared helper exposes one localized text.
Partial Public Class InFormeSeguimientoControlInterno
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent, so any data source assigned there is discarded and
        ' the report starts with none.
        DataSource = Nothing
    End Sub
    '-----------------------------------------------------------------------
    '                               Parámetros
    '-----------------------------------------------------------------------
    'Id de la Etapa
    Private _idEtapa As String
    ''' <summary>
    ''' The getter reads the backing field, so a value written straight into
    ''' ReportParameters("IdEtapa") is not seen here.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(value As String)
            ' The parameter is written before the field, so if the lookup by name throws, _idEtapa
            ' keeps its previous value. The other setters follow the same order.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' The key string must match the parameter's name exactly, because the lookup is by name.
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    'Tipo de Seguimiento
    Private _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(value As String)
            ' A Nothing value is passed through unchanged to the parameter; no check is made.
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub
    'Tipo de responsabilidad
    Private _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub
    'Etapa Seguimiento
    Private _etapaSeguimiento As String
    Public Property EtapaSeguimiento() As String
        Get
            Return _etapaSeguimiento
        End Get
        Set(value As String)
            InicializarEtapaSeguimiento(value)
            _etapaSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarEtapaSeguimiento(ByVal EtapaSeguimiento As String)
        Me.ReportParameters("EtapaSeguimiento").Value = EtapaSeguimiento
    End Sub
    '---------------------------Parámetros obligatorios-----------------------------------
    'Id Estudio
    Private _idEstudio As Integer
    ''' <summary>
    ''' Integer properties default to 0. If this is never set, the getter returns 0, while the
    ''' parameter keeps whatever value it already held.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The Integer is stored in the parameter's Value, which is typed as Object.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    'Id Empresa
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    'Nivel Informe
    Private _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(value As String)
            ' This setter calls InicializarNivel, whose name differs from the property's, but it
            ' writes the "NivelInforme" parameter.
            InicializarNivel(value)
            _nivelInforme = value
        End Set
    End Property
    Protected Sub InicializarNivel(ByVal nivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = nivelInforme
    End Sub
    'Id SItio Selccionado
    Private _idSitioSeleccionado As String
    Public Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(value As String)
            ' Kept as a String, unlike the Integer identifiers, so the parameter receives text.
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property
    Protected Sub InicializarSitio(ByVal idSitioSeleccionado As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = idSitioSeleccionado
    End Sub
    'Id estudio Area
    Private _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(value As Integer)
            InicializarArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
    'Id Fecha Corte
    Private _idFechaCorte As Integer
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(value As Integer)
            ' Calling the setter again simply overwrites both the parameter and the field; the
            ' last value wins.
            InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property
    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub

    ''' <summary>
    ''' Shared, so it can be called without building a report. It reads the Paso3E8CI entry from the
    ''' Idioma resources, which resolve using the current UI culture.
    ''' </summary>
    Public Shared Function PasoTres() As String
        Return My.Resources.Idioma.Paso3E8CI
    End Function

End Class
