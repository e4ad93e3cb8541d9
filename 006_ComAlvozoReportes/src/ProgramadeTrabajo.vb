Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ProgramadeTrabajo
    Inherits Telerik.Reporting.Report
    Sub New()
        InitializeComponent()
        ' Clearing the data source makes Telerik raise NeedDataSource on each render, so rows are
        ' always loaded in ProgramaTrabajo_NeedDataSource.
        DataSource = Nothing
    End Sub

#Region "Parametros"
    ''' <summary>
    ''' ID del estudio
    ''' </summary>
    Private _idEstudio As Integer
    ''' <summary>
    ''' Asigna el id de estudio como parámetro del reporte
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            'Inicializa el parámetro Id Estudio 
            InicializarEstudio(value) '1
            ' The report parameter is written before the field. Expressions such as
            ' Cint(Parameters.IdEstudio) read the parameter, not this field.
            Me._idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el id Estudio como parámetro
    ''' </summary>
    ''' <param name="IdEstudio">ID del estudio </param>
    ''' <remarks>Parámetro1</remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The key must match the parameter name declared in InitializeComponent.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' ID de la empresa
    ''' </summary>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Asigna el id de la empresa como parámetro del reporte
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer) 'Inicializa el parámetro Id Empresa 
            InicializarEmpresa(value) '1
            Me._idEmpresa = value
        End Set
    End Property


    ''' <summary>
    ''' Inicializa el id Empresa como parámetro
    ''' </summary>
    ''' <param name="IdEmpresa">ID de la empresa </param>
    ''' <remarks></remarks>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' ID de tipo de auditoria
    ''' </summary>
    Private _idTipoAuditoria As Integer
    ''' <summary>
    ''' Asigna el id de tipo de auditoria como parámetro del reporte
    ''' </summary>
    Public Property IdTipoAuditoria() As Integer
        Get
            Return Me._idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            'Inicializa el parámetro Id Tipo Auditoria 
            InicializarTipoAuditoria(value) '1
            Me._idTipoAuditoria = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el id tipo de auditoria como parámetro
    ''' </summary>
    ''' <param name="IdTipoAuditoria">ID de tipo de auditoria </param>
    ''' <remarks>Parámetro3</remarks>
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

#End Region

#Region "Metodos de Negocio obtenerNombreEstudio"

    ''' <summary>
    ''' Shared and public, so the header expression can call it with Cint(Parameters.IdEstudio).
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        Dim EstudioDs As DsEstudio
        Dim sge As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        EstudioDs = sge.CargarEstudio(idEstudio)
        ' Reads only the first row. A study id with no row raises an error while the header is
        ' drawn.
        Return EstudioDs.TblEstudio(0).nombreEstudio
    End Function

#End Region

#Region "Metodos de Negocio obtener Empresa"

    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim EstudioDs As DsEstudio
        Dim sge As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        EstudioDs = sge.CargarEstudio(idEstudio)
        Return EstudioDs.TblEstudio(0).nombreEmpresa
    End Function

#End Region

#Region "Metodos de Idioma"

    ''' <summary>
    ''' The footer appends PageNumber to this text.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Etapa() As String
        Return My.Resources.Idioma.etapa
    End Function

    Public Shared Function Referenciapapeltrabajo() As String
        Return My.Resources.Idioma.Referenciapapeltrabajo
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteProgramadeTrabajo() As String
        Return My.Resources.Idioma.ProgramadeTrabajo
    End Function

    Public Shared Function actividad() As String
        Return My.Resources.Idioma.Actividad
    End Function

    Public Shared Function elaboradopor() As String
        Return My.Resources.Idioma.elaboradopor
    End Function


    Public Shared Function fecha() As String
        Return My.Resources.Idioma.Fecha
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
#End Region

    Protected Sub ProgramaTrabajo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance for this render. Binding data to it leaves the
        ' report definition unchanged.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dt As DataTable
        Dim dao As audDaoProgramaTrabajo
        Dim ds As DataSet
        dao = New audDaoProgramaTrabajo
        ' The query takes no study or company id.
        ds = dao.ConsultarActividadesporEtapa
        dt = New DataTable("Table")
        ' Copies the schema and rows of the first result table into a table named "Table", so it
        ' matches the DataMember set below. The rows must carry descripcion, idEtapa and Etapa for
        ' the detail and grouping expressions.
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim ce As IConfiguracionEmpresa
        ce = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim cd As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ds = cd.LicenciaAdquirida
        ' The licence holder comes from the first row of the first table. An empty result raises
        ' an error while the footer is drawn.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
