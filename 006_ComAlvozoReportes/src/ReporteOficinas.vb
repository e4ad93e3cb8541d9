' Defines a Telerik report that lists the offices of one organizational area. Setting IdEmpresa or
' IdArea first writes the value into the report parameter of the same name and then stores it in
' its backing field. When the report is processed, the NeedDataSource handler loads the offices
' for the stored IdArea and binds them to the processing instance. The shared functions return
' localized label text from resources, or company and area names looked up by id.
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa


Partial Public Class ReporteOficinas
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source set on the definition, the data comes only from the NeedDataSource
        ' handler.
        DataSource = Nothing

    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so if the parameter lookup fails, the
            ' stored value stays unchanged.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        ' Takes the first row and needs at least one, so an id with no matching company raises an
        ' error instead of returning an empty name.
        Return (ds.TblEmpresa(0).nombreEmpresa)
    End Function

    Private _idArea As Integer
    Public Property IdArea() As Integer
        Get
            Return _idArea
        End Get
        Set(ByVal value As Integer)
            InicializarArea(value)
            _idArea = value
        End Set
    End Property

    Protected Sub InicializarArea(ByVal IdArea As Integer)
        ReportParameters("IdArea").Value = IdArea
    End Sub

    Public Shared Function NombreAreaActual(ByVal IdArea As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsAreaOrganizacional = servicio.CargarAreaOrganizacional(IdArea)
        ' Same first-row rule as the company name: the area must exist.
        Return (ds.TblAreaOrganizacional(0).nombreArea)
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function IdOficinas() As String
        Return My.Resources.Idioma.IdOficina
    End Function

    Public Shared Function NombreArea() As String
        Return My.Resources.Idioma.NombreArea
    End Function
    Public Shared Function NombreOficina() As String
        Return My.Resources.Idioma.NombreOficina
    End Function
    Public Shared Function ZonaGeografica() As String
        Return My.Resources.Idioma.NombreZonaGeografica
    End Function
    Public Shared Function x() As String
        Return My.Resources.Idioma.ReporteOficinas
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloParametrizacion
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As DataSet = daoEmpresa.LicenciaAdquirida()
        ' Joins the localized license label and the first licensed company's name with a space.
        Return My.Resources.Idioma.Licencia + " " & dsEmpresa.Tables(0).Rows(0)("nombreEmpresa")
    End Function


    Private Sub ReporteOficinas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The handler binds data to the processing instance passed as sender, not to this
        ' definition.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)

        Dim daoOficina As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Dim oficinas As New DataTable("Table")

        ' Merging into the empty table copies both schema and rows. If IdArea was never set, the
        ' query runs with 0.
        oficinas.Merge(daoOficina.ConsultarOficinasPoridArea(Me.IdArea).TblOficina)


        ' The data member must match the table name given above.
        processingReport.DataMember = "Table"
        processingReport.DataSource = oficinas

    End Sub


End Class
