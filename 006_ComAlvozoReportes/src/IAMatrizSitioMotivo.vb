''' <summary>
''' Telerik report class for a site-by-motive matrix, built by the designer through
''' InitializeComponent. Each public property writes its value into the report parameter of the same
''' name and keeps a copy in a field. At render time the NeedDataSource handler reads those
''' parameters back, clears the per-area items, and binds the rows from the data-access layer. The
''' shared functions supply the company name and localized caption strings.
''' </summary>
Public Class IAMatrizSitioMotivo

#Region "Variables"
    Dim _idEmpresa, _idEstudio As Integer
    Dim _IdEstudioArea As String
#End Region

#Region "Constructores"

    ''' <summary>
    ''' _idEmpresa is assigned directly rather than through the property, so this default does not
    ''' reach the "IdEmpresa" report parameter.
    ''' </summary>
    Public Sub New()
        ' La Llamada a InitializeComponent() es requerida por el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.DataSource = Nothing

        'Inicializando valores en las propiedades
        Me._idEmpresa = 5
    End Sub

#End Region

#Region "Parametro de configuracion fijos de cada reporte"

    Public Property IdEmpresa() As Integer
        Get

            Return _idEmpresa

        End Get
        Set(ByVal value As Integer)

            ' The value goes into the report parameter first, because the NeedDataSource handler
            ' reads parameters, not fields.
            InicializarEmpresa(value)
            _idEmpresa = value

        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        Me.ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub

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


    Public Property IdEstudioArea() As String
        Get

            Return _IdEstudioArea

        End Get
        Set(ByVal value As String)

            InicializarEstudioArea(value)
            _IdEstudioArea = value

        End Set
    End Property

    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As String)

        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea

    End Sub


#End Region

    ''' <summary>
    ''' The function has no declared return type, so it returns Object. It takes nombreEmpresa from
    ''' the first row of TblEmpresa, and an empty table makes the index 0 access fail.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        'Servicio de configuracion de la empresa actual
        Dim _configuracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
                LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        'Tabla de Configuracion de Empresa Datasets
        Dim dsEmpresa = _configuracionEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Resumen() As String
        Return My.Resources.Idioma.ReporteMatrizSitioMotivo
    End Function

#Region "Resumen"

    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.Motivo
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function

    Public Shared Function Cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function

    Private Sub Matriz_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The processing instance's parameters hold the run-time values. idEstudioTexto is later
        ' passed through CInt, so non-numeric text throws.
        Dim idEstudioTexto As String = processingReport.Parameters("IdEstudio").ToString
        Dim IdEstudioArea As String = processingReport.Parameters("IdEstudioArea").ToString


        ''Se remueven los Items de areas
        For i As Integer = 0 To 20
            ' Items with suffixes 0 through 20 are removed by key. The Catch ignores any failure,
            ' so a missing item does not stop the loop.
            Try
                ReportHeaderSection1.Items.RemoveByKey("txtNombreArea" & i)
                DetailSection1.Items.RemoveByKey("txtArea" & i)
                PageFooterSection1.Items.RemoveByKey("txtResumen" & i)
            Catch
                'Nada por hacer si el elemeno no Existe
            End Try
        Next i


        Dim informeAudGeneral As New AccesoDatosImpl.audEtapaSiete.audDaoInformeAuditoria
        Dim dsGeneral As DataSet = informeAudGeneral.MatrizSitioMotivo(CInt(idEstudioTexto), IdEstudioArea)

        ' With no rows the handler returns without binding, so the DataSource left as Nothing by
        ' the constructor stays Nothing.
        If dsGeneral.Tables(0).Rows.Count = 0 Then
            Return
        End If

        ' The rows are merged into a table named "Table" so that the DataMember set below finds
        ' it.
        Dim tabla As DataTable = New DataTable("Table")
        tabla.Merge(dsGeneral.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla


    End Sub
#End Region


End Class
