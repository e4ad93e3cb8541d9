' Builds a Telerik report of audits for one company, whose rows are fetched only when the engine
' raises NeedDataSource. Setting IdEmpresa first writes the value into the report parameter named
' IdEmpresa and then stores it in the backing field. The data handler later reads that same
' property, so the company id should be set before the report is rendered. The shared functions
' give report expressions their localized label text. They also look up study, company and license
' names through the service locator or a DAO.
Partial Public Class ReporteEstudios
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Clearing the design-time data source leaves the rows to the NeedDataSource handler.
        Me.DataSource = Nothing
    End Sub

    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' The parameter is written before the field, so if that write throws, the field keeps
            ' its previous value.
            InicializarEmpresa(Value)
            _idEmpresa = Value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The function loads the whole study data set and returns one column from the first TblEstudio
    ''' row. A study id with no row makes the index 0 lookup fail. With no declared return type, the
    ''' result is an Object.
    ''' </summary>
    Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioEstudio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim configuracionConsulta As LogicaNegocio.DsEstudio
        configuracionConsulta = servicioEstudio.CargarEstudio(idEstudio)
        Return configuracionConsulta.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Does the same load as obtenerNombreEstudio, but reads nombreEmpresa from the study's first
    ''' row instead of the study name.
    ''' </summary>
    Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioEstudio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim configuracionConsulta As LogicaNegocio.DsEstudio
        configuracionConsulta = servicioEstudio.CargarEstudio(idEstudio)
        Return configuracionConsulta.TblEstudio(0).nombreEmpresa
    End Function

    Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        Dim servicioEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicioEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        ' Reads only the first TblEmpresa row, so a company id with no match fails here.
        Return dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Function
    Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Shared Function Fecha() As String
        Return My.Resources.Idioma.FechaCreacionTodos
    End Function


    Private Sub ReporteEstudios_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, so assigning its DataSource feeds
        ' this run without changing the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dao As New AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
        ' IdEmpresa is 0 here if the property was never set.
        Dim ds As DataSet = dao.ReporteAuditorias(IdEmpresa)
        processingReport.DataSource = ds
    End Sub

    Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Shared Function ReporteAuditorias() As String
        Return My.Resources.Idioma.ReporteAuditorias
    End Function

    Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Shared Function IdEmpresaLabel() As String
        Return My.Resources.Idioma.IdEmpresa
    End Function

    Shared Function NombreAuditoria() As String
        Return My.Resources.Idioma.NombreAuditoria
    End Function

    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Shared Function Licencia() As String
        Dim servicioEmpresas As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicioEmpresas = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresas As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet
        dsLicencia = daoEmpresas.LicenciaAdquirida
        ' Joins the Licencia label, a space and nombreEmpresa from the first row of the first
        ' table returned by LicenciaAdquirida. An empty result fails at the row index.
        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
