' Builds a Telerik report of time resources per auditor for one company, study and stage. Setting
' IdEstudio, IdEmpresa or IdEtapa writes both a report parameter and a backing field. When the
' report is processed, the NeedDataSource handler reads those properties, queries
' audDaoRecursosTiempo and binds the first result table. The properties must therefore be set
' before processing. The shared functions supply localized labels from Idioma, study, company and
' license names, and an ExisteInfo check that runs the same query as the data load.
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes.My.Resources

Partial Public Class AvanceAuditoriaAcumuladoporAuditor
    Inherits Telerik.Reporting.Report
    
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idEtapa As String

    Public Sub New()
        InitializeComponent()

        ' With no DataSource assigned, Telerik raises NeedDataSource at processing time, so data
        ' is fetched only through the handler below and always uses the current Id properties.
        Me.DataSource = Nothing

    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter and the field receive the same value. Expressions in the report
            ' read the parameter, and the data handler reads the field through the property.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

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
    ''' Loads the full study dataset and returns nombreEstudio from its first row, so a study id
    ''' with no rows makes Item(0) throw. No return type is declared, so the result is typed Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim daoEstudio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = daoEstudio.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study id, not a company id, and returns the nombreEmpresa column of that study's
    ''' first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim daoEstudio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = daoEstudio.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return Idioma.Pagina
    End Function

    Public Shared Function TipoDato() As String
        Return Idioma.TipoDato
    End Function

    Public Shared Function Id() As String
        Return Idioma.Id
    End Function

    Public Shared Function Auditor() As String
        Return Idioma.Auditor
    End Function


    Public Shared Function Responsabilidad() As String
        Return Idioma.Responsabilidad
    End Function

    Public Shared Function Descripcion() As String
        Return Idioma.etapa
    End Function

    Public Shared Function HorasPlaneadas() As String
        Return Idioma.horasestimadas
    End Function

    Public Shared Function HorasEjecutadas() As String
        Return Idioma.horasreales
    End Function

    Public Shared Function Diferencia() As String
        Return Idioma.diferencia
    End Function

    Public Shared Function NombreEmpresa() As String
        Return Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteAvanceAuditoriaporAuditor() As String
        Return Idioma.ReporteAvanceAuditoriaporAuditor
    End Function

    Public Shared Function Auditoria() As String
        Return Idioma.Auditoria
    End Function

    Public Shared Function NoInformacion() As String
        Return Idioma.NoInformacion
    End Function

    Protected Sub AvanceAuditoriaAcumladoporAuditor_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        ' The arguments match those in ExisteInfo, including the fixed 0, so an ExisteInfo result
        ' of True means this handler will bind at least one row.
        Dim daoEtapaTres = New audEjecutarAuditoria.audDaoRecursosTiempo
        Dim dsEtapaTres As System.Data.DataSet

        Dim etapaActual As String = IdEtapa

        dsEtapaTres = daoEtapaTres.ConsultarRecursosTiempoAuditorPorId(IdEmpresa, IdEstudio, 0, etapaActual)
        ' Merging into a new table named "Table" copies the schema and rows under a fixed name,
        ' whatever the DAO named its table, so the DataMember set below always matches.
        Dim dt As New DataTable("Table")
        dt.Merge(dsEtapaTres.Tables(0))

        ' The sender is the processing instance, so the binding applies to this rendering run and
        ' not to the report definition.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    ''' <summary>
    ''' Returns a boxed Boolean, True only when the first table of the query has at least one row.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim daoEtapaTres = New audEjecutarAuditoria.audDaoRecursosTiempo
        Dim dsEtapaTres As System.Data.DataSet
        dsEtapaTres = daoEtapaTres.ConsultarRecursosTiempoAuditorPorId(IdEmpresa, IdEstudio, 0, IdEtapa)
        If (dsEtapaTres.Tables(0).Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function Modulo() As String
        Return Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaPlan() As String
        Return Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String

        Dim DaoEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa1 = New ConfiguracionEmpresa.DaoEmpresa
        ' The license text is the Licencia label, a space, and nombreEmpresa from the first
        ' license row. An empty table throws at Rows(0).
        Dim ds As DataSet = daoEmpresa1.LicenciaAdquirida()
        Return Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
