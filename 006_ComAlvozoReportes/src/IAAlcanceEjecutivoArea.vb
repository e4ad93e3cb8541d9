' Defines a Telerik report that stores its identifiers (company, site, study, stage and study
' area) both in private fields and in report parameters of the same names, through the property
' setters. When the report is processed, the NeedDataSource handler reads those parameters back
' from the processing instance. It asks the data layer for the study's consolidated figures and
' binds the first returned table as the report data. Shared functions return localized captions
' from the Idioma resources, and two of them look up the current company and study names through
' the service locator.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Partial Public Class IAAlcanceEjecutivoArea
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()

        'Implementing the NeedDataSource-event enables the end user to supply data for the report at runtime
        'The DataSource is then reset to Nothing to get rid of any default bindings (optional step)
        DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the value into the IdEmpresa report parameter before storing it in the
    ''' field, so the processing report sees it. A parameter with exactly that name must exist on
    ''' the report.
    ''' </summary>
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

    Private _IdSitio As String
    ''' <summary>
    ''' This follows the IdEmpresa pattern. The string goes into the IdSitio parameter unchanged,
    ''' and a value of Nothing is passed through as it is.
    ''' </summary>
    Public Property IdSitio() As String
        Get
            Return _IdSitio
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _IdSitio = value
        End Set
    End Property


    Protected Sub InicializarSitio(ByVal IdSitio As String)
        Me.ReportParameters("IdSitio").Value = IdSitio
    End Sub

    Private _idEstudio As Integer
    ''' <summary>
    ''' The IdEstudio parameter set here is the one value the data query in the NeedDataSource
    ''' handler actually uses.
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

    Private _idEstudioArea As Integer

    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(value As Integer)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property

    Protected Sub InicializarEstudioArea(IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    ''' <summary>
    ''' Resolves the company configuration service, loads the company by id and returns the name
    ''' from the first row. An id that loads no rows makes the row-zero index throw.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer) As Object
        Dim manager As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmp As LogicaNegocio.DsEmpresa = manager.CargarEmpresa(IdEmpresa)
        Return dsEmp.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function IdAmenaza() As String

        Return My.Resources.Idioma.IdAmenaza
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function AmenazaObjeto() As String
        Return My.Resources.Idioma.AmenazaSeleccionadaSustantiva
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    ''' <summary>
    ''' There is no declared return type, so this returns Object. As with the company lookup, it
    ''' reads row zero and needs at least one study row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim dsEst As LogicaNegocio.DsEstudio
        Dim manager As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEst = manager.CargarEstudio(IdEstudio)
        Return dsEst.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteEvaluacionSustantiva() As String
        Return My.Resources.Idioma.ReporteResumenConfiabilidadPorAreaArea
    End Function

    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.AlcancePrueba
    End Function

    ''' <summary>
    ''' This runs at processing time with the processing report as sender. Values are read from its
    ''' parameters rather than from the private fields, so they reflect whatever was pushed by the
    ''' setters or supplied by a viewer.
    ''' </summary>
    Private Sub IAAlcanceEjecutivo_NeedDataSource(sender As Object, e As EventArgs) Handles Me.NeedDataSource
        Dim IdEstudio As String
        Dim IdEmpresa As String
        Dim IdEstudioArea As String
        Dim IdEtapa As String
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' ToString turns each parameter value into text, so the study id reaches the data layer as
        ' a string.
        IdEstudio = processingReport.Parameters("IdEstudio").ToString
        IdEmpresa = processingReport.Parameters("IdEmpresa").ToString
        IdEstudioArea = processingReport.Parameters("IdEstudioArea").ToString()
        IdEtapa = processingReport.Parameters("IdEtapa").ToString
        Dim IdSitio As String = processingReport.Parameters("IdSitio").ToString()


        Dim dsAux As System.Data.DataSet

        'De aqui obtenemos las cifras que ya estan procesadas para convertirlas a nuestro dataSource
        Dim objConsultaEtapa6 = New AccesoDatosImpl.audEtapaSiete.audCifra
        dsAux = objConsultaEtapa6.ConsolidarAmenazaE7(IdEstudio)

        Dim dt As New System.Data.DataTable("Table")

        ' Merge copies the schema and rows of the first returned table into a new table named
        ' Table, which matches the DataMember set next. Any further tables in the result set are
        ' not bound.
        dt.Merge(dsAux.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    ''' <summary>
    ''' Like the caption functions above, this and the remaining shared functions return text from
    ''' the Idioma resources for the current culture.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
End Class
