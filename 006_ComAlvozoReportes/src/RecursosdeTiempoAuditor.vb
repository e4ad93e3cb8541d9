' Defines a Telerik report of auditors' time resources. The IdEstudio, IdEmpresa and
' IdTipoAuditoria properties each copy their value into the report parameter of the same name
' before storing it in a backing field. Shared functions return localized captions, or look up
' names through the service locator, so report expressions can call them. At render time the
' NeedDataSource handler queries time resources by company and study and binds the result to the
' processing report.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class RecursosdeTiempoAuditor
    Inherits Telerik.Reporting.Report

    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idTipoAuditoria As Integer

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the data load in RecursosTiempo_NeedDataSource on each render.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written first, then the field. Both end up holding the same
            ' value.
            InicializarEstudio(value)
            _idEstudio = Value
        End Set
    End Property
    ''' <summary>
    ''' Writing the named report parameter lets report expressions and the parameter area see the
    ''' study id.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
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
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = Value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

#Region "Metodos públicos para ser llamados desde las Expresiones"

    ''' <summary>
    ''' Each call loads the full study dataset and reads the first TblEstudio row. An id that
    ''' matches no study leaves that table empty, so indexing row 0 throws. With no As clause, the
    ''' result is typed Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(idEstudio As Integer)
        Dim Servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsE As DsEstudio = Servicio.CargarEstudio(idEstudio)
        Return dsE.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' The company name is taken from the study's row, so the argument is a study id, not a company
    ''' id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(IdEstudio As Integer)
        Dim Servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsE As DsEstudio = Servicio.CargarEstudio(IdEstudio)
        Return dsE.TblEstudio(0).nombreEmpresa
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

    Public Shared Function Responsabilidad() As String
        Return My.Resources.Idioma.Responsabilidad
    End Function

    Public Shared Function HorasEstimadas() As String
        Return My.Resources.Idioma.HorasReq
    End Function

    Public Shared Function TotalHoras() As String
        Return My.Resources.Idioma.TotalHoras
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Returns the same resource string as Id.
    ''' </summary>
    Public Shared Function Etapa() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcionEtapa() As String
        Return My.Resources.Idioma.etapa
    End Function

    Public Shared Function porcentaje() As String
        Return My.Resources.Idioma.PorcentajeHoras
    End Function

    Public Shared Function Horas() As String
        Return My.Resources.Idioma.Horas
    End Function

    Public Shared Function ReporteRecursosTiempoGeneral() As String
        Return My.Resources.Idioma.RecursosTiempoAuditor
    End Function

#End Region

#Region "Asignacion del origen de datos al reporte"

    Private Sub RecursosTiempo_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Me.NeedDataSource
        ' sender is the per-render processing instance. Binding data to it affects only this
        ' render, not the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim _daoRecursosTiempo As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo
        ' Only the company and study ids set through the properties go to the query. The last two
        ' arguments are always zero.
        Dim resultado As DataSet = _daoRecursosTiempo.ConsultarRecursosTiempoAuditor(IdEmpresa, IdEstudio, 0, 0)

        ' The table name must match the DataMember set below.
        Dim dt As New DataTable("Table")

        ' Merge copies the schema and rows of the first result table into the new table named
        ' "Table".
        dt.Merge(resultado.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

#End Region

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

    ''' <summary>
    ''' Builds the caption, a space, and the nombreEmpresa value from the first row of the licence
    ''' query. If that query returns no rows, indexing row 0 throws.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim Servicio As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim dts = dao.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & dts.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
