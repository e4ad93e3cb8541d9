' Defines a Telerik report that lists the companies selected for audit for one entity and fiscal
' year, and supplies its header text. Setting IdEmpresa or AnnoFiscal also writes the matching
' report parameter, and both values must be set before rendering. When the report needs data, it
' queries with those two values and binds the result. Shared functions give localized labels and
' header values built from lookups, reading the first row of each result.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports System.Data.SqlClient
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa

Partial Public Class EmpresasporAuditarSeleccionadas
    Inherits Telerik.Reporting.Report

    Public Sub New()

        InitializeComponent()

        ' Leaving DataSource empty lets Telerik raise NeedDataSource at render time, so data is
        ' loaded only once the parameters are known.
        Me.DataSource = Nothing

    End Sub
#Region "PAGINA PRINCIPAL"
    '``````````````````````````````````````````````````
    '`````````````````` Parametro IdEmpresa`````````````
    '``````````````````````````````````````````````````
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report must define a parameter named IdEmpresa. The parameter is written before
            ' the backing field is stored.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' Parameter names are looked up by string, so they must match the names defined in the
        ' report designer exactly.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    '``````````````````````````````````````````````````
    '`````````````````` Parametro AnnoFiscal````````````
    '``````````````````````````````````````````````````
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    'NOMBRE DE LA EMPRESA SELECCIONADA EN EL ENCABEZADO
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        Dim config_empresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = config_empresa.CargarEmpresa(IdEmpresa)
        ' Only the first row is used. If there is no company with this id, indexing row 0 throws.
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer) As Object
        Dim service As IaudPlaneacionAuditoria
        service = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = dao.ConsultarAnnoFiscal(AnnoFiscal)
        ' Joins the first row's FechaInicio and FechaFin with a hyphen, converting each to a
        ' string through the & operator. If the year has no plan row, this throws.
        Return ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Function

#End Region
#Region "REPORTE ITEMS"
    ' CARGAR ESTRUCTURA
    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance for this render, so the binding below affects only
        ' that run, not the report definition.
        Dim processingReport As Report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        ' Llamar Servicio
        Dim config_empresa As IaudConfiguracionEmpresa
        config_empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim daoConsultas As New AccesoDatosImpl.audConfiguracionEmpresa.audDaoEmpresa
        ' Reads the property values. If they were never set, both default to zero.
        Dim dsPeriodo As DataSet = daoConsultas.ReporteEmpresasAuditadasPorEntidadSeleccionadas(IdEmpresa, AnnoFiscal)
        Dim table As DataTable
        table = New DataTable("Table")
        ' Merge copies the schema and rows into a table named Table, which the DataMember on the
        ' next line must name exactly.
        table.Merge(dsPeriodo.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = table

    End Sub
#End Region
#Region "FUNCIONES IDIOMA"
    ''' <summary>
    ''' These functions return strings from the Idioma resource, so labels follow the current UI
    ''' culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Sector() As String
        Return My.Resources.Idioma.Sector
    End Function
    Public Shared Function ReporteEmpresasporAuditar() As String
        Return My.Resources.Idioma.ReporteEmpresasporAuditarSeleccionPlan
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String
        Dim config_empresa As IConfiguracionEmpresa
        config_empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoEmpresa.LicenciaAdquirida()

        ' Adds the company name from the first row of the acquired-license query to the license
        ' label.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region
End Class
