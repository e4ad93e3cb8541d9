' Builds a Telerik report that lists the auditors assigned per regional for one study and stage.
' Callers set IdEstudio, IdEmpresa and IdEtapa, and each setter first writes the matching report
' parameter and then stores the value in its field. When the engine raises NeedDataSource, the
' handler runs the auditor-by-regional query with the stored study and stage and binds the first
' result table under the member name "Table". Shared functions supply localized captions, the
' study and company names and a license caption, and ExisteInfo lets a caller check for rows
' before rendering.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


Partial Public Class AuditoresAsignadosporRegional
    Inherits Telerik.Reporting.Report

    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idEtapa As String

    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource, so rows come only from the
        ' handler below.
        Me.DataSource = Nothing
    End Sub

#Region "Propiedades Relacionadas con Parametros"
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Valor As Integer)
            ' The report parameter is updated before the field, so the parameter and the property
            ' hold the same last value assigned.
            InicializarEstudio(Valor)
            _idEstudio = Valor
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Valor As Integer)
            InicializarEmpresa(Valor)
            _idEmpresa = Valor
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal valor As String)
            InicializarEtapa(valor)
            _idEtapa = valor
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

#End Region

    ''' <summary>
    ''' The return type is not declared, so it returns Object; the name comes from the first row of
    ''' the study table, and a study with no rows makes the row 0 index throw.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim datos As DsEstudio = servicio.CargarEstudio(idEstudio)

        Return datos.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Runs the same study lookup but reads nombreEmpresa, so the company is the one recorded on
    ''' the study, not the IdEmpresa property.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim datos As DsEstudio = servicio.CargarEstudio(idEstudio)

        Return datos.TblEstudio(0).nombreEmpresa
    End Function

#Region "Propiedades Traducciones"
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function
    ''' <summary>
    ''' The description caption is taken from the stage resource, not from a description resource.
    ''' </summary>
    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.etapa
    End Function
    Public Shared Function Cedula() As String
        Return My.Resources.Idioma.Cedula
    End Function
    Public Shared Function Auditor() As String
        Return My.Resources.Idioma.Auditor
    End Function
    Public Shared Function Diferencia() As String
        Return My.Resources.Idioma.diferencia
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteAuditoresAsignadoporregional() As String
        Return My.Resources.Idioma.ListaAuditoresRegionalesSeleccionados
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
#End Region

    Protected Sub AuditoresAsignadosporRegional_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' Binding to the processing instance given as sender affects only the rendering in
        ' progress, not the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim Datos As New audDaoAuditorRegional

        ' Only the study and stage properties feed the query, so both must be set before the
        ' report is rendered.
        Dim dsDatos As DataSet = Datos.ReporteAuditoresRegionalesdelEstudio(Me.IdEstudio, Me.IdEtapa)

        Dim Fuente As New DataTable("Table")
        ' Merging copies the schema and rows into a table with a fixed name, so DataMember "Table"
        ' matches whatever name the query gave its table.
        Fuente.Merge(dsDatos.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = Fuente

    End Sub
    ''' <summary>
    ''' Runs the same query as the data handler and returns a boxed True only when the first table
    ''' has at least one row, so a caller can skip an empty report.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim Datos = New audDaoAuditorRegional()
        Dim ds As DataSet = Datos.ReporteAuditoresRegionalesdelEstudio(IdEstudio, IdEtapa)

        If ds.Tables(0).Rows.Count > 0 Then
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
        Dim servicio As IConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim datos = New DaoEmpresa
        Dim dsDatos As DataSet = datos.LicenciaAdquirida()
        ' The caption is the Licencia resource, a space, then nombreEmpresa from the first license
        ' row; with no rows, Rows(0) throws.
        Return My.Resources.Idioma.Licencia & " " & dsDatos.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
