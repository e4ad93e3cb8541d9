' Builds a Telerik report that lists the risk category weights for one audit type, fiscal year and
' company. The three properties each write their value to a report parameter of the same name and
' keep it in a field. NeedDataSource reads those fields to query the category weights and binds
' the result to the processing report, so the properties must be set before rendering. The shared
' functions supply header text: localized labels from the Idioma resources, plus lookups of the
' fiscal period, company name, audit type name and license holder.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class pesosfactorCategoria
    Inherits Telerik.Reporting.Report
    Public Sub New()

        InitializeComponent()

        'Asigna que tomara el datsource que se le asigne
        Me.DataSource = Nothing

    End Sub

    Dim _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set first, so the report definition must declare a parameter
            ' named "AnnoFiscal"; the same holds for "IdEmpresa" and "IdTipoAuditoria" below.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub
    Dim _idEmpresa As Integer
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
    Dim _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It joins FechaInicio and FechaFin
    ''' from the first row with a hyphen, for example "start-end". It expects the query to return at
    ''' least one row.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        Dim factorizado As audDaoPlanAnualAuditoria

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        factorizado = New audDaoPlanAnualAuditoria

        Dim dsPlan As DataSet
        dsPlan = factorizado.ConsultarAnnoFiscal(AnnoFiscal)

        Return (dsPlan.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPlan.Tables(0).Rows(0).Item("FechaFin"))
    End Function

    ''' <summary>
    ''' Returns the nombreEmpresa of the first row that CargarEmpresa loads for the given id.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa
        Dim ds As DsEmpresa

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ds = servicio.CargarEmpresa(IdEmpresa)

        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' This overload looks up the audit type's name by id. The parameterless overload further down
    ''' returns only the localized label.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        Dim ds As DsTiposAuditoria

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ds = servicio.ConsultarTiposAuditoria(IdTipoAuditoria)

        Return ds.TipoAuditoria(0).NombreAuditoria
    End Function

    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, and the data is bound to that
        ' instance.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dao As New audDaoFactorRiesgoCategoria
        Dim ds As DsFactorRiesgoCategoriaProceso

        ' The last two arguments are empty strings. The query uses the current property values, so
        ' they must already be set when the report renders.
        ds = dao.ConsultarPesoCategoriaPorTipoAuditoria(IdTipoAuditoria, AnnoFiscal, IdEmpresa, "", "")
        Dim table As New DataTable("Table")
        ' Merge copies the rows and schema of the category table into a new table named "Table",
        ' which matches the DataMember set below.
        table.Merge(ds.TblFactorRiesgoCategoria)

        processingReport.DataMember = "Table"
        processingReport.DataSource = table
    End Sub

    ''' <summary>
    ''' These label functions return strings from the Idioma resource class, so the header text
    ''' follows the resource culture in use.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreTipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function Categoria() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    Public Shared Function Peso() As String
        Return My.Resources.Idioma.Peso
    End Function

    Public Shared Function ReportePesosFactorCategoria() As String
        Return My.Resources.Idioma.ReportepesoFactorCategoria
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
        Dim servicio As IConfiguracionEmpresa
        Dim factorizado As DaoEmpresa
        Dim dsEmpresa As DataSet

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        factorizado = New DaoEmpresa
        dsEmpresa = factorizado.LicenciaAdquirida
        ' Joins the license label, a space and the nombreEmpresa from the first row that
        ' LicenciaAdquirida returns.
        Return (My.Resources.Idioma.Licencia + " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa"))
    End Function
End Class
