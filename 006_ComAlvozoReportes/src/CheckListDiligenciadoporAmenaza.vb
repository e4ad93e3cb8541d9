Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Imports Telerik.Reporting.Processing

Partial Public Class CheckListDiligenciadoporAmenaza
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' DataSource must remain Nothing, because NeedDataSource is only raised when no data source is
    ''' set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'Aquí no estamos fijando una fuente de datos directamente al informe, 
        'sino que cargamos una fuente de datos dinámicamente, justo antes de llenar el informe. 
        'Esto se hace dentro del evento NeedDataSource que se produce cuando el listado está lleno. 
        'El evento nos proporciona el procesador de informes en el parámetro sender que podemos usar de la siguiente manera.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' Identificador de la empresa que tiene asociados los Estudios
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' The value is written into ReportParameters first. Header expressions such as
            ' NombreEmpresaActual(Parameters.IdEmpresa) read the parameter, not this field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializador para el parámetro IdEmpresa
    ''' </summary>
    ''' <param name="IdEmpresa">Identificador de la empresa que tiene asociados los Estudios</param>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' This is called from the header expression. If the id matches no company, TblEmpresa has no
    ''' row and indexing row 0 throws.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim cdEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresaActual As DsEmpresa
        dsEmpresaActual = cdEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresaActual.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a PAGINA para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente a Página</returns>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a sitio de prueba para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente a Sitio de Prueba</returns>
    Public Shared Function SitiodePrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a amenaza para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente a Amenaza</returns>
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a Nombre de Empresa para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al Nombre de la Empresa</returns>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a Nombre de Estudio para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al Nombre del Estudio</returns>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a Nombre de Estudio Completo para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al Nombre del Estudio</returns>
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    Private _idEstudio As Integer
    ''' <summary>
    ''' Identificador del estudio
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)
            ' This keeps the IdEstudio report parameter, which the header reads, in step with the
            ' value the query uses.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializador para el parámetro Estudios
    ''' </summary>
    ''' <param name="IdEstudio">Identificador del estudio</param>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Unlike the other two ids, this one is a String, and its report parameter has no declared
    ''' type.
    ''' </summary>
    Private _idEtapa As String
    ''' <summary>
    ''' Identificador de la Etapa
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal Value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializador para el parámetro Etapa
    ''' </summary>
    ''' <param name="IdEtapa">Identificador de la Etapa del estudio</param>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Función que se encarga de la carga de nombre del estudio actual.
    ''' </summary>
    ''' <returns>
    ''' Retorna el nombre del estudio para agregar en el reporte.
    ''' </returns>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        ' Same rule as NombreEmpresaActual: the study must exist, or indexing row 0 of TblEstudio
        ' throws.
        Dim cdEstudio As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudioActual As DsEstudio


        cdEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudioActual = cdEstudio.CargarEstudio(IdEstudio)

        Return dsEstudioActual.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Función que se encarga de cargar el título del reporte de lista de comprobación de
    ''' controles por amenaza para ser traducido si fuese necesario.
    ''' </summary>
    ''' <returns>Texto traducido del título del reporte</returns>
    Public Shared Function ReporteListaComprobacion() As String
        Return My.Resources.Idioma.ReporteListaComprobacionControlesporAmenaza
    End Function

#Region "Declaraciones"
    ''' <summary>
    ''' These are short column headers for the four answer columns. Changing these resources also
    ''' changes the legend built in Referencia.
    ''' </summary>
    Public Shared Function S() As String
        Return My.Resources.Idioma.S
    End Function
    Public Shared Function CS() As String
        Return My.Resources.Idioma.CS
    End Function
    Public Shared Function SAV() As String
        Return My.Resources.Idioma.SAV
    End Function
    Public Shared Function N() As String
        Return My.Resources.Idioma.N
    End Function
    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function
#End Region
    ''' <summary>
    ''' Función que carga el texto correspondiente a Controles para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al texto "controles"</returns>
    Public Shared Function Controles() As String
        Return My.Resources.Idioma.Controles
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a Id para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al texto "Id"</returns>
    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a Fecha de Reporte para su traducción tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al texto "Fecha Reporte"</returns>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Función que carga el texto correspondiente a Auditoria para su traducción (i18n) tenga en
    ''' cuenta la I18n
    ''' </summary>
    ''' <returns>Texto con traducción correspondiente al texto "Auditoria"</returns>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Marks one answer column of a control row. The designer calls this with 5, 4, 3 and 0 for the
    ''' S, CS, SAV and N columns. It returns "X" only when an answer was recorded (idRespuesta is
    ''' neither DBNull nor 0) and its value equals the column's value. In every other case it
    ''' returns an empty cell.
    ''' </summary>
    Public Shared Function VerificarRespuesta(ByVal idRespuesta As Object, ByVal valorRespuesta As Object, ByVal valor As Object) As String
        If Not TypeOf (idRespuesta) Is DBNull Then
            If idRespuesta <> 0 Then
                If valorRespuesta = valor Then
                    Return "X"
                End If
                Return ""
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    Private Sub CheckListDiligenciadoporAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim daoCheckList As AccesoDatosImpl.audEjecutarAuditoria.audDaoCheckList
        Dim dsControles As DataSet
        Dim dt As DataTable
        Dim idAmenaza As String
        daoCheckList = New AccesoDatosImpl.audEjecutarAuditoria.audDaoCheckList
        idAmenaza = "040406"

        ' The query uses the IdEstudio property, not the IdEstudio report parameter. Set the
        ' property before rendering, or the query runs with 0.
        dsControles = daoCheckList.ReporteControlesporSitioyAmenazaVerificados(Me.IdEstudio, idAmenaza, "", "", "")
        ' The data goes on the processing report passed as sender. This is the instance being
        ' rendered in this run.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The rows are copied into a table named "Table" so that the DataMember set below finds
        ' them. The result must contain idAmenaza, idSitio and the other fields the layout binds
        ' to.
        dt = New DataTable("Table")
        dt.Merge(dsControles.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    Public Shared Function Licencia() As String
        Dim cdEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet
        dsLicencia = daoEmpresa.LicenciaAdquirida()

        ' Only the first row of the licence result is read. An empty result throws when the footer
        ' is rendered.
        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function


    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    ''' <summary>
    ''' This builds the footer legend for the answer abbreviations. It uses the same resource keys
    ''' as the column headers, so the two always match. The result has the form "* S:
    ''' &lt;always&gt;; CS: &lt;almost always&gt;; SAV: &lt;only sometimes&gt;; N: &lt;never&gt;".
    ''' The leading "* " pairs with the "* " prefixed to the S column header.
    ''' </summary>
    Public Shared Function Referencia() As String
        Dim Siempre As String
        Dim CasiSiempre As String
        Dim SoloAlgunasVeces As String
        Dim Nunca As String

        Siempre = My.Resources.Idioma.S + ": " + My.Resources.Idioma.Siempre + "; "
        CasiSiempre = My.Resources.Idioma.CS + ": " + My.Resources.Idioma.CasiSiempre + "; "
        SoloAlgunasVeces = My.Resources.Idioma.SAV + ": " + My.Resources.Idioma.SoloAlgunasVeces + "; "
        Nunca = My.Resources.Idioma.N + ": " + My.Resources.Idioma.Nunca

        Return "* " & Siempre & CasiSiempre & SoloAlgunasVeces & Nunca
    End Function
End Class
