' Telerik report listing category weights for one economic sector, fiscal year and company.
' Setting AnnoFiscal, IdEmpresa and IdSector stores each value and also copies it into the report
' parameter of the same name. When the report renders, the NeedDataSource handler reads the stored
' fields to query the weights and binds the result. Callers should therefore set all three
' properties before rendering; unset ones stay at zero. The shared functions supply header text,
' either localized labels or names looked up by id, and ExisteInfo lets a caller check for rows
' before showing the report.
Partial Public Class pesosfactorCategoriaExternas
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource empty makes Telerik raise NeedDataSource at render time, which is
        ' where the data is actually loaded.
        Me.DataSource = Nothing
    End Sub

    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The report parameter serves the report's expressions, while the backing field is
            ' what the data handler reads, so both must be updated.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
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


    Private _idSector As Integer
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            InicializarSector(value)
            _idSector = value
        End Set
    End Property

    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub

    ''' <summary>
    ''' Returns the fiscal period as the start date, a hyphen and the end date, for example
    ''' "FechaInicio-FechaFin" values joined as "start-end". It reads only the first row, so a year
    ''' with no rows makes Rows(0) raise.
    ''' </summary>
    Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim LogicaAnnoFiscal As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoAnnoFiscal As AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = daoAnnoFiscal.ConsultarAnnoFiscal(AnnoFiscal)
        Return ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")
    End Function

    ''' <summary>
    ''' Returns the company name from the first row loaded for IdEmpresa; an id with no row fails at
    ''' Item(0).
    ''' </summary>
    Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim logicaEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim Empresa As LogicaNegocio.DsEmpresa = logicaEmpresa.CargarEmpresa(IdEmpresa)
        Return Empresa.TblEmpresa.Item(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Returns the sector name from the first row loaded for IdSector, following the same first-row
    ''' rule as the company lookup.
    ''' </summary>
    Shared Function NombreSector(ByVal IdSector As Integer)
        Dim logicaEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsSector As LogicaNegocio.DsSectorEconomico = logicaEmpresa.CargarSectorEconomico(IdSector)
        Return dsSector.TblSectorEconomico.Item(0).nombreSector
    End Function

    Private Sub TrabajoAuditoria_NeedDataSource(sender As Object, e As EventArgs) Handles Me.NeedDataSource

        ' Binding on the processing instance in sender, rather than on Me, attaches the data to
        ' the report being rendered.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim logicaCuestionarioControlInterno As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoCuestionarioControlInterno As AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria
        ' The argument order here is sector, year, company, which differs from the order of the
        ' properties.
        Dim dsCuestionarioControlInterno As LogicaNegocio.DsFactorRiesgoCategoria = daoCuestionarioControlInterno.ConsultarPesoCategoriaPorSector(IdSector, AnnoFiscal, IdEmpresa)

        Dim databaseInfo As New DataTable("Table")
        ' Merge copies the rows into a table named "Table", so the DataMember set below matches
        ' it.
        databaseInfo.Merge(dsCuestionarioControlInterno.TblFactorRiesgoCategoria)

        processingReport.DataMember = "Table"
        processingReport.DataSource = databaseInfo
    End Sub


    ''' <summary>
    ''' Runs the same weight query as the render handler and returns True only when its first table
    ''' has at least one row.
    ''' </summary>
    Shared Function ExisteInfo(ByVal IdSector As Integer, ByVal AnnoFiscal As Integer, ByVal IdEmpresa As Integer)
        Dim logicaCuestionarioControlInterno As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoCuestionarioControlInterno As AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria
        Dim dsCuestionarioControlInterno As LogicaNegocio.DsFactorRiesgoCategoria = daoCuestionarioControlInterno.ConsultarPesoCategoriaPorSector(IdSector, AnnoFiscal, IdEmpresa)
        If (dsCuestionarioControlInterno.Tables(0).Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' This function and the following label functions return localized strings from the Idioma
    ''' resources for the report's headings.
    ''' </summary>
    Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Shared Function NombreSectorEconomico() As String
        Return My.Resources.Idioma.Sector
    End Function
    Shared Function Categoria() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function
    Shared Function Peso() As String
        Return My.Resources.Idioma.Peso
    End Function
    Shared Function ReportePesosFactorCategoria() As String
        Return My.Resources.Idioma.ReportepesoFactorCategoria
    End Function
    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function
    Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Builds the license footer from the license label, a space and the nombreEmpresa value in the
    ''' first row returned by LicenciaAdquirida.
    ''' </summary>
    Shared Function Licencia() As String
        Dim logicaEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim Empresa As DataSet = daoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & Empresa.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
