' Builds a Telerik personnel-cost report for one company and study. Setting IdEstudio, IdEmpresa
' or IdTipoAuditoria writes the matching report parameter first and then the backing field. When
' the report needs data, NeedDataSource queries costs by company and study and binds a copy of the
' first result table. Shared functions return localized label text from the Idioma resources, plus
' study, company and license names looked up through services or DAOs.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Public Class CostosPersonal

    Public Sub New()
        InitializeComponent()
        ' With no DataSource set, Telerik raises NeedDataSource at render time, so the handler
        ' below supplies the rows.
        Me.DataSource = Nothing
    End Sub

    'Variables Globales
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)

            ' The report parameter is written before the field, so after a successful set both
            ' hold the same value.
            InicializarEstudio(Value)
            _idEstudio = Value

        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)

        ' The key must match a parameter name defined on the report.
        ReportParameters("IdEstudio").Value = IdEstudio

    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)

            InicializarEmpresa(Value)
            _idEmpresa = Value

        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub
    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal Value As Integer)

            ' This value only reaches the report parameter; the cost query in NeedDataSource does
            ' not receive it.
            InicializarTipoAuditoria(Value)
            _idTipoAuditoria = Value

        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)

        ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria

    End Sub
    ''' <summary>
    ''' The return type is undeclared, so the result is Object. Row 0 of TblEstudio is read without
    ''' a check, so an unknown study with no rows makes the indexer throw.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicioPolitica As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio = servicioPolitica.CargarEstudio(idEstudio)
        Return datos.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study id, not a company id: it loads the same study data and returns the company
    ''' name stored on that study.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicioPolitica As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio = servicioPolitica.CargarEstudio(idEstudio)
        Return datos.TblEstudio(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Auditor() As String
        Return My.Resources.Idioma.Auditor
    End Function
    Public Shared Function Horas() As String
        Return My.Resources.Idioma.Horas
    End Function
    Public Shared Function Costo() As String
        ' Costo returns the per-hour cost label (costohora), not a total.
        Return My.Resources.Idioma.costohora
    End Function
    Public Shared Function CostoTotal() As String
        Return My.Resources.Idioma.CostoTotal
    End Function
    Public Shared Function TotalAuditoria() As String
        Return My.Resources.Idioma.CostoTotalAuditoria
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteCostosdePersonal() As String
        Return My.Resources.Idioma.ReporteCostosdePersonal
    End Function

    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        ' The sender is the processing instance for this rendering, so binding it leaves the
        ' report definition unchanged.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dao = New audDaoCostosdePersonal()
        ' The DAO takes the company id first and the study id second.
        Dim proxy As System.Data.DataSet = dao.ConsultarCostosdePersonal(IdEmpresa, IdEstudio)
        Dim detalle = New System.Data.DataTable("Table")
        ' Merge copies the first table's schema and rows into a table named "Table", which is the
        ' name the DataMember below refers to.
        detalle.Merge(proxy.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = detalle
    End Sub


    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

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
        Dim servicioEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim Dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim DsConsulta As DataSet = Dao.LicenciaAdquirida()
        ' The label is joined with a space to nombreEmpresa from the first row of
        ' LicenciaAdquirida; an empty result throws on Rows(0).
        Return My.Resources.Idioma.Licencia & " " & DsConsulta.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
