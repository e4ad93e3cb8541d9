' A Telerik report lists requirement references for one audit type and one study. Setting
' IdEstudio, IdEmpresa or IdTipoAuditoria stores the value and also writes it into the report
' parameter of the same name, so these must be set before rendering. At processing time
' NeedDataSource runs the requirement-reference query with the current audit type and study, and
' binds the first result table. Shared functions give expressions their label text from the Idioma
' resources, plus the study name, the company name and the license line, each loaded through
' services or DAOs. ExisteInfo runs the same query to tell whether any rows exist.
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audEjecutarAuditoria.audReqsArchivoPermanente

Partial Public Class ReferenciasReqArchivoPermanente
    Inherits Telerik.Reporting.Report
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idTipoAuditoria As Integer

    Public Sub New()
        InitializeComponent()
        ' With DataSource left as Nothing, Telerik raises NeedDataSource during processing, so
        ' data is fetched with the ids set after construction.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get

        Set(ByVal value As Integer)
            ' The report definition must declare a parameter named IdEstudio, because the setter
            ' writes to it by name.
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters.Item("IdEstudio").Value = IdEstudio
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get

        Set(ByVal value As Integer)
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdTipoAuditoria() As Integer
        Get
            Return Me._idTipoAuditoria
        End Get

        Set(ByVal value As Integer)
            Me.InicializarTipoAuditoria(value)
            Me._idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters.Item("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' Loads the study through the service locator and returns nombreEstudio from the first row. A
    ''' study with no row makes Item(0) throw.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim estudio As LogicaNegocio.DsEstudio
        Dim ServicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        estudio = ServicioEstudio.CargarEstudio(idEstudio)
        Return estudio.TblEstudio.Item(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Although it takes a study id, it returns the nombreEmpresa column of that study's first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim estudio As LogicaNegocio.DsEstudio
        Dim ServicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        estudio = ServicioEstudio.CargarEstudio(idEstudio)

        Return estudio.TblEstudio.Item(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Each label function returns a string from the Idioma resource set, so the text follows the
    ''' resources' current culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteReferenciasArchivoPermanente() As String
        Return My.Resources.Idioma.ReporteReferenciasArchivoPermanente
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function RequerimientoArchivoPermanente() As String
        Return My.Resources.Idioma.RequerimientoArchivoPermanente
    End Function

    Public Shared Function Localizacion() As String
        Return My.Resources.Idioma.Localizacion
    End Function

    Public Shared Function Medio() As String
        Return My.Resources.Idioma.Medio
    End Function

    Protected Sub referenciasReqArchivoPermanente_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance, so data is bound there and the definition's
        ' DataSource stays Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim planAuditoriaServicio As IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoReqArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        ' Reads the IdTipoAuditoria and IdEstudio properties, so values set after rendering starts
        ' are not used. The "NULL" and "" arguments are passed as they stand.
        Dim ds As DataSet = CType(daoReqArchivoPermanente.ConsultarReferenciasaRequerimientos(Me.IdTipoAuditoria, Me.IdEstudio, "NULL", ""), DataSet)
        Dim result As New DataTable("Table")
        ' Merge copies the first table's columns and rows into a table named "Table", which must
        ' match the DataMember set next.
        result.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = result
    End Sub

    ''' <summary>
    ''' Runs the same query as NeedDataSource. For example, zero rows in the first table returns
    ''' False, which lets callers skip an empty report.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdTipoAuditoria As Integer, ByVal IdEstudio As Integer)
        Dim daoReqArchivoPermanente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim ds As DataSet = CType(daoReqArchivoPermanente.ConsultarReferenciasaRequerimientos(IdTipoAuditoria, IdEstudio, "NULL", ""), DataSet)

        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Returns the ModuloAuditoria resource rather than the Modulo one.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim ServicioEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet

        dsLicencia = DaoEmpresa.LicenciaAdquirida()
        ' Joins the label and the first license row's nombreEmpresa with one space, so label
        ' "Licencia" and name "X" give "Licencia X". An empty result table throws on Rows(0).
        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
