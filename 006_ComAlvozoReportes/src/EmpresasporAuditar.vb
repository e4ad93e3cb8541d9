' Supplies the data and labels for a Telerik report of companies to audit for one company and
' fiscal year. The IdEmpresa and AnnoFiscal setters copy each value into the report parameter of
' the same name and keep it in a field. The constructor leaves DataSource empty, so the report
' raises NeedDataSource, which queries with those two fields; set both before the report is
' processed. ExisteInfo runs the same query to tell whether any row exists, and the shared
' functions give header text, the company name, the plan period and the license line.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Partial Public Class EmpresasporAuditar

    Private _idEmpresa As Integer
    Private _annoFiscal As Integer

    Public Sub New()
        InitializeComponent()
        ' A null DataSource makes Telerik raise NeedDataSource during processing, which is where
        ' the rows get loaded.
        Me.DataSource = Nothing
    End Sub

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
        ' The parameter is looked up by name, so the report definition must declare one called
        ' IdEmpresa.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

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

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servEmpresas.CargarEmpresa(IdEmpresa)
        ' Only the first row is read, and a company id with no row makes TblEmpresa(0) fail.
        Return empresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim audServiceAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAnualAuditoria As New audDaoPlanAnualAuditoria
        Dim res As DataSet = daoPlanAnualAuditoria.ConsultarAnnoFiscal(AnnoFiscal)
        ' Joins the first row's start and end values with a hyphen: values A and B give "A-B".
        ' With no rows for the year, Rows(0) fails.
        Return res.Tables(0).Rows(0).Item("FechaInicio") & "-" & res.Tables(0).Rows(0).Item("FechaFin")
    End Function

    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim auditServices As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim daoEmpresa As New audDaoEmpresa
        Dim ds As DataSet = daoEmpresa.ReporteEmpresasAuditadasPorEntidad(Me.IdEmpresa, Me.AnnoFiscal)

        Dim dtPlanAuditoria As New DataTable("Table")
        ' Merge copies the query's first table into a table named Table, the name that DataMember
        ' then selects.
        dtPlanAuditoria.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtPlanAuditoria
    End Sub

    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal AnnoFiscal As Integer)
        Dim servEmpresas As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim daoEmpresa As New audDaoEmpresa
        Dim ds As DataSet = daoEmpresa.ReporteEmpresasAuditadasPorEntidad(IdEmpresa, AnnoFiscal)
        ' Lets callers check for rows before showing the report, using the same query as
        ' NeedDataSource.
        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This and the following shared functions return localized resource strings for the report's
    ''' labels.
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
        Return My.Resources.Idioma.ReporteEmpresasporAuditar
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
        Dim servEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ConfiguracionEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = ConfiguracionEmpresa.LicenciaAdquirida()
        ' Adds a space and then the nombreEmpresa from the first license row. No rows raises an
        ' exception.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
