' Feeds a Telerik subreport that lists verified controls for one study, stage, site and threat.
' Callers set the Id properties, and each setter copies its value into the report parameter of the
' same name as well as into a backing field. When Telerik processes the report, NeedDataSource
' reads those parameters back, queries the compliance data access object and binds the first
' result table. The shared functions return localized captions from resources, or company, study
' and license names fetched on each call.
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Partial Public Class SubReporteControlesVerificados
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _idEtapa As String
    Private _idSitioSeleccionado As Integer
    Private _idEstudioAmenaza As Integer

    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' ensures the rows always come from the handler below.
        Me.DataSource = Nothing
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so the report parameter and the property
            ' keep the same value after every set.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The function has no declared return type, so it returns Object. It reads the name from the
    ''' first row of the loaded company table, and Item(0) throws if that table is empty.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim oConfEmpres As Configuracion.IConfiguracionEmpresa
        oConfEmpres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = oConfEmpres.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa.Item(0).nombreEmpresa
    End Function

    Public Shared Function TituloPrincipal() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function

    Public Shared Function ListaControles() As String
        Return My.Resources.Idioma.ControlesVerificados
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Control() As String
        Return My.Resources.Idioma.Control
    End Function

    Public Shared Function Respuesta() As String
        Return My.Resources.Idioma.Respuesta
    End Function

    Public Shared Function PO() As String
        Return My.Resources.Idioma.PO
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

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Writes to the same parameter that NeedDataSource reads as IdEstudio, so the two names must
    ''' stay in step.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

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

    Public Property IdSitioSeleccionado() As Integer
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal IdSitioSeleccionado As Integer)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub

    Public Property IdEstudioAmenaza() As Integer
        Get
            Return _idEstudioAmenaza
        End Get
        Set(ByVal value As Integer)
            InicializarAmenaza(value)
            _idEstudioAmenaza = value
        End Set
    End Property

    Protected Sub InicializarAmenaza(ByVal IdEstudioAmenaza As Integer)
        Me.ReportParameters("IdEstudioAmenaza").Value = IdEstudioAmenaza
    End Sub

    ''' <summary>
    ''' Works like NombreEstudioActual's company counterpart: it resolves the stage-one service,
    ''' loads the study and returns the name from its first row, which fails when no row comes back.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim dsEstudio As DsEstudio
        Dim oiEstudio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        oiEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = oiEstudio.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio.Item(0).nombreEstudio
    End Function

    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

    ''' <summary>
    ''' Reads its inputs from the processing report's parameters rather than from the backing
    ''' fields. This means it sees whatever values the parameters hold at render time.
    ''' </summary>
    Private Sub SubReporteControlesVerificados_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        Dim idSitio As Int32

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String
        IdEstudio = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEtapa As String
        IdEtapa = processingReport.Parameters("IdEtapa").ToString()
        ' The parameter text is converted implicitly to Int32, so a value that isn't numeric
        ' throws here instead of reaching the query.
        idSitio = processingReport.Parameters("IdSitioSeleccionado").ToString()

        Dim IdEstuMetAmenaza As Integer = processingReport.Parameters("IdEstudioAmenaza").ToString()
        Dim oceDaoEvaluacionCumplimiento As New audDaoEvaluacionCumplimiento
        ' The site and threat ids travel as integers, while the study and stage ids are passed as
        ' strings, and an empty string fills the third argument.
        Dim dsControlesVerificados As DataSet = oceDaoEvaluacionCumplimiento.ControlesporSitioyAmenazaVerificados(IdEstudio, IdEtapa, "", idSitio, IdEstuMetAmenaza)

        ' Merge copies the schema and rows of the first result table into a table named "Table",
        ' which matches the DataMember set next.
        Dim tabla As New DataTable("Table")
        tabla.Merge(dsControlesVerificados.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim oConfEmpres As Configuracion.IConfiguracionEmpresa
        oConfEmpres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim oDaoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet = oDaoEmpresa.LicenciaAdquirida
        ' The caption and the nombreEmpresa value from the first row of the license data are
        ' joined with a single space, and an empty license table makes Rows(0) throw.
        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
