' Builds a Telerik report of eligible audit objectives and supplies the localized labels and
' lookup values it displays. Setting IdEstudio, IdEmpresa and IdTipoAuditoria writes each value
' into the report parameter of the same name and into a backing field. When the report asks for
' data, the NeedDataSource handler reads those fields, queries the audit-objectives data access
' object and binds the first result table. ExisteInfo runs the same query from shared code, so a
' caller can check for rows before showing the report. The other shared functions return resource
' strings, or study and license names read through the service locator or company DAO.
Imports System
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class ObjetivosElegibles
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source set, the report raises NeedDataSource when it is processed, and the
        ' handler below fills it.
        Me.DataSource = Nothing
    End Sub
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter is set before the field. If the parameter lookup throws, the field
            ' keeps its previous value.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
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
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim sistemaGestion As ISistemaGestionRiesgosEtapaUno
        sistemaGestion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = sistemaGestion.CargarEstudio(idEstudio)
        ' Takes the first row of the loaded study. If the study has no rows, this index raises an
        ' exception instead of returning a value.
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim sistemaGestion As ISistemaGestionRiesgosEtapaUno
        sistemaGestion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = sistemaGestion.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function


    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteObjetivosElegibles() As String
        Return My.Resources.Idioma.ObjetivosAuditoriaElegibles
    End Function

    Private Sub ReporteObjetivosElegibles_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, so data bound here applies to the
        ' run in progress.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim objetivosAuditoria As New audDaoObjetivosAuditoria()
        Dim dsObjetivosAuditoria As DataSet
        ' Only type 2 filters by company and by study, with the study id passed as text. Any other
        ' type sends 0 and an empty string, so those two filters get neutral values.
        If (Me.IdTipoAuditoria = 2) Then
            dsObjetivosAuditoria = objetivosAuditoria.ConsultarObjetivosAuditoria(Me.IdTipoAuditoria, Me.IdEmpresa, CStr(Me.IdEstudio))
        Else
            dsObjetivosAuditoria = objetivosAuditoria.ConsultarObjetivosAuditoria(Me.IdTipoAuditoria, 0, "")
        End If
        Dim dtObjetivosAuditoria As DataTable

        ' The empty table is named "Table" and then takes the schema and rows of the query's first
        ' table through Merge. The name must match the DataMember set below, or the report finds
        ' no member to bind.
        dtObjetivosAuditoria = New DataTable("Table")
        dtObjetivosAuditoria.Merge(dsObjetivosAuditoria.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtObjetivosAuditoria

    End Sub
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdTipoAuditoria As Integer, ByVal idEstudio As Integer)
        Dim objetivosAuditoria As New audDaoObjetivosAuditoria()
        Dim dsObjetivosAuditoria As DataSet
        ' Repeats the branch in NeedDataSource, so this check sees the same rows the report would
        ' show for the same three ids.
        If (IdTipoAuditoria = 2) Then
            dsObjetivosAuditoria = objetivosAuditoria.ConsultarObjetivosAuditoria(IdTipoAuditoria, IdEmpresa, CStr(idEstudio))
        Else
            dsObjetivosAuditoria = objetivosAuditoria.ConsultarObjetivosAuditoria(IdTipoAuditoria, 0, "")
        End If
        Dim Bandera As Boolean
        ' Only the first table is counted. An empty result gives False.
        If dsObjetivosAuditoria.Tables(0).Rows.Count > 0 Then
            Bandera = True
        Else
            Bandera = False
        End If
        Return Bandera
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
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa
        servicioConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim _daoemp As New DaoEmpresa
        Dim dsConfiguracion As DataSet
        dsConfiguracion = _daoemp.LicenciaAdquirida()
        ' Joins the license label, a space and the company name from the first row of the
        ' acquired-license data.
        Return My.Resources.Idioma.Licencia & " " & dsConfiguracion.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
