' Builds a Telerik report of "other resources" records for one company and study. The IdEmpresa,
' IdEstudio and IdTipoAuditoria setters each copy their value into a report parameter and a
' backing field. When the report is processed, NeedDataSource reads the IdEmpresa and IdEstudio
' fields, so both must be set before rendering. Shared functions supply localized label text, the
' study and company names, and a row-existence check.
Imports Com.Alvozo.LogicaNegocio
Partial Public Class OtrosRecursos
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With DataSource left empty, Telerik raises NeedDataSource at processing time, and rows
        ' are loaded in that handler.
        Me.DataSource = Nothing
    End Sub
    Private _idEstudio As Integer

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The setter writes the report parameter and the field; NeedDataSource reads the
            ' field, not the parameter.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The string key must match the report parameter's name exactly.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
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
    Private _idTipoAuditoria As Integer

    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' This value only reaches the report parameter; the data query in NeedDataSource does
            ' not use it.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' Loads the study through the service locator and returns nombreEstudio from the first row; an
    ''' id with no matching row leaves Item(0) without a row to return.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(idEstudio As Integer)
        Dim oServicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim ds As LogicaNegocio.DsEstudio
        oServicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = oServicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Despite the name, this takes a study id and reads nombreEmpresa from that same study row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(idEstudio As Integer)
        Dim oServicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim ds As LogicaNegocio.DsEstudio
        oServicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = oServicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' This and the other single-line label functions return text from My.Resources.Idioma,
    ''' resolved for the current UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function
    Public Shared Function FechaConsumo() As String
        Return My.Resources.Idioma.fechaconsumo
    End Function
    Public Shared Function precioUnitario() As String
        Return My.Resources.Idioma.preciounidad
    End Function
    Public Shared Function cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function
    Public Shared Function CostoTotal() As String
        Return My.Resources.Idioma.CostoTotal
    End Function
    Public Shared Function TotalOtrosCostos() As String
        Return My.Resources.Idioma.CostoTotalOtrosRecursos
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteOtrosRecursos() As String
        Return My.Resources.Idioma.ReporteOtrosRecursos
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    Private Sub ReporteOtrosRecursos_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        ' The data is attached to the processing instance passed as sender, not to the report
        ' definition (Me).
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim CurrencyTable As DataTable

        Dim oDaoOtrosRecursos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoOtrosRecursos
        Dim DataSet = oDaoOtrosRecursos.ConsultarOtrosRecursos(IdEmpresa, IdEstudio)
        ' Merge copies the columns and rows of the first result table into a table named "Table",
        ' which is the name the DataMember below refers to.
        CurrencyTable = New DataTable("Table")
        CurrencyTable.Merge(DataSet.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = CurrencyTable
    End Sub

    ''' <summary>
    ''' Runs the same query as NeedDataSource. For example, 0 rows in the first table gives False
    ''' and 3 rows gives True. With no declared return type, the Boolean is returned as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        Dim oDaoOtrosRecursos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoOtrosRecursos
        Dim Dataset = oDaoOtrosRecursos.ConsultarOtrosRecursos(IdEmpresa, IdEstudio)
        Dim sw As Boolean
        If Dataset.Tables(0).Rows.Count > 0 Then
            sw = True
        Else
            sw = False
        End If
        Return sw

    End Function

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
        ' Builds the Licencia label plus a space plus nombreEmpresa from the first row of
        ' LicenciaAdquirida; an empty result table leaves Rows(0) without a row to read.
        Dim osevicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim oDaoLogin As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEstructuraOrg As DataSet
        dsEstructuraOrg = oDaoLogin.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & dsEstructuraOrg.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
