' Passes the filter values of the consolidated compliance-by-area executive report into its
' Telerik report parameters. Each property setter first copies the value into the ReportParameters
' entry of the same name through its Inicializar method, then stores it in the private field that
' the getter returns. As long as parameters are set only through these properties, the parameter
' and the property stay in step. The constructor builds the designer layout and then clears the
' report's data source.
Partial Public Class InFormeCumplimientoporAreaConsolidadoEjecutivo
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Clears whatever data source InitializeComponent may have assigned, so the report holds
        ' no data until one is supplied at run time.
        Me.DataSource = Nothing
    End Sub
    Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The parameter is written before the field, so if the parameter write throws, the
            ' field keeps its previous value; every setter below uses the same order.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Property IdEstudio() As Integer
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
    Property IdEmpresa() As Integer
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

    Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _nivelInforme = value
        End Set
    End Property
    Protected Sub InicializarNivel(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub
    Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property
    Protected Sub InicializarSitio(ByVal IdSitioSeleccionado As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub
    Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
    Property EjecutivooDetallado() As String
        Get
            Return _ejecutivooDetallado
        End Get
        Set(ByVal value As String)
            InicializarEjecutivooDetallado(value)
            _ejecutivooDetallado = value
        End Set
    End Property
    Protected Sub InicializarEjecutivooDetallado(ByVal EjecutivooDetallado As String)
        Me.ReportParameters("EjecutivooDetallado").Value = EjecutivooDetallado
    End Sub
    Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As Integer)
            InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property
    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub
    ''' <summary>
    ''' Backing fields written only by the setters above; they hold the last value given to each
    ''' property, not values the report parameters may receive by other means.
    ''' </summary>
    Private _idEtapa As String
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _nivelInforme As String
    Private _idSitioSeleccionado As String
    Private _idEstudioArea As Integer
    Private _ejecutivooDetallado As String
    Private _idFechaCorte As Integer
End Class
