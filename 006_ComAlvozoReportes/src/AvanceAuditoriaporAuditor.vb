' Builds a Telerik report of each auditor's planned hours, executed hours and their difference for
' one study, company and stage. Callers set IdEmpresa, IdEstudio and IdEtapa before rendering.
' Each setter copies its value into the report parameter of the same name and into a backing
' field. NeedDataSource later reads those fields to run the data-access query and bind the
' resulting rows. The shared functions give report expressions localized captions, study and
' company names, a licence line, and an ExisteInfo check that runs the same query as the binding
' step.
Imports Com.Alvozo.AccesoDatosImpl
Partial Public Class AvanceAuditoriaporAuditor
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Clearing DataSource leaves the report unbound, so Telerik raises NeedDataSource and the
        ' handler below supplies the rows at processing time.
        Me.DataSource = Nothing
    End Sub
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field; the "IdEstudio" key must match the
            ' parameter's name exactly, or the lookup fails.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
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
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The stage id is a String, not an Integer like the other two ids, and is passed to the query
    ''' unchanged.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Loads the whole study dataset only to read the name from its first TblEstudio row; if no
    ''' study row comes back, indexing row 0 throws.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim ds As Com.Alvozo.LogicaNegocio.DsEstudio = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Despite its parameter name, this reads the company name stored on the study row, not a
    ''' separate company record.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim ds As Com.Alvozo.LogicaNegocio.DsEstudio = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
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
    ''' <summary>
    ''' The Descripcion caption is taken from the etapa resource, so that column is labelled with
    ''' the stage text.
    ''' </summary>
    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.etapa
    End Function
    Public Shared Function HorasPlaneadas() As String
        Return My.Resources.Idioma.horasestimadas
    End Function
    Public Shared Function HorasEjecutadas() As String
        Return My.Resources.Idioma.horasreales
    End Function
    Public Shared Function Diferencia() As String
        Return My.Resources.Idioma.diferencia
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteAvanceAuditoriaporAuditor() As String
        Return My.Resources.Idioma.ReporteAvanceAuditoriaporAuditor
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    Protected Sub AvanceAuditoriaporAuditor_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The rows are bound to the processing instance passed as sender, not to this definition,
        ' whose DataSource stays Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim _daoExisteInformacion As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo
        Dim _ds As DataSet
        ' The query receives the same arguments as in ExisteInfo, including the fixed 0, so the
        ' existence check and the rendered rows match.
        _ds = _daoExisteInformacion.ConsultarRecursosTiempoAuditorPorId(Me.IdEmpresa, Me.IdEstudio, 0, Me.IdEtapa)
        Dim datos As New DataTable("Table")
        ' Merge copies the first result table's schema and rows into a table named "Table", which
        ' is the name the DataMember below selects.
        datos.Merge(_ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = datos
    End Sub
    ''' <summary>
    ''' Returns True only when the first result table has at least one row; with zero rows it
    ''' returns False.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim _daoExisteInformacion As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo
        Dim _ds As DataSet
        _ds = _daoExisteInformacion.ConsultarRecursosTiempoAuditorPorId(IdEmpresa, idEstudio, 0, idEtapa)
        If _ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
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

        Dim empresaconfiguracion As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim daoEmp As New ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoEmp.LicenciaAdquirida()
        ' The licence text is the Licencia caption, a space, then nombreEmpresa from the first
        ' row; an empty licence table makes Rows(0) throw.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
