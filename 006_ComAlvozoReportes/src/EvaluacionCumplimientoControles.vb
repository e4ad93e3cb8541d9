' Defines a Telerik report of control compliance evaluations for one stage of a study. Setting
' IdEtapa, IdHallazgo, IdEstudio or IdEmpresa first writes the value into the report parameter of
' the same name and then keeps it in a backing field. When the engine raises NeedDataSource, the
' handler reads the stage and study fields and queries the evaluation rows. It copies the first
' result table into a table named "Table" and binds that to the processing report. Shared
' functions return captions from the localized resource file, and names looked up through services
' and data-access objects.
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Telerik.Reporting.Processing

Partial Public Class EvaluacionCumplimientoControles
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' The inherited data source is cleared because Telerik raises NeedDataSource only for a report
    ''' whose DataSource is Nothing; without this the handler below would not run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        
        'Asignar en nulo el datasource heredado
        Me.DataSource = Nothing
    End Sub

#Region "Parámetros"
    ''' <summary>
    ''' Stage identifier kept as a string; the NeedDataSource handler passes it unchanged to the
    ''' evaluation query.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The report parameter is written before the field. The data query later reads the
            ' field through the property, not the parameter, so both must be set through this
            ' setter to stay in step.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Private _idHallazgo As Integer
    Public Property IdHallazgo() As Integer
        Get
            Return _idHallazgo
        End Get
        Set(ByVal value As Integer)
            InicializarHallazgo(value)
            _idHallazgo = value
        End Set
    End Property
    Protected Sub InicializarHallazgo(ByVal IdHallazgo As Integer)
        Me.ReportParameters("IdHallazgo").Value = IdHallazgo
    End Sub
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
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
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Declared without a return type, so the result is Object. It loads the study through the
    ''' stage-one risk service and returns the name from the first row, so it expects at least one
    ''' row for the given id.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim dsestudio As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsestudio = servicio.CargarEstudio(idEstudio)

        Return dsestudio.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' The company name is read from the same study record, so the argument is a study id, not a
    ''' company id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim dsestudio As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsestudio = servicio.CargarEstudio(idEstudio)

        Return dsestudio.TblEstudio(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Each caption function below returns one string from the localized resource file and takes no
    ''' arguments.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Hallazgos() As String
        Return My.Resources.Idioma.Hallazgos
    End Function
    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.Impacto
    End Function
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function
    Public Shared Function PMP() As String
        Return My.Resources.Idioma.PMP
    End Function
    Public Shared Function PO() As String
        Return My.Resources.Idioma.PO
    End Function
    Public Shared Function PorcentajeObtenido() As String
        Return My.Resources.Idioma.PorcentajeO
    End Function
    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function PESegunPruebaCumplimiento() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function
    Public Shared Function RRSegunPruebaCumplimiento() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function
    Public Shared Function Reporte() As String
        Return My.Resources.Idioma.DetalleEvaluacionCumplimientoControles
    End Function
    ''' <summary>
    ''' Returns the caption for the identifier column.
    ''' </summary>
    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
    ''' <summary>
    ''' Looks up a single threat-study record by its id and returns the threat description of the
    ''' first row.
    ''' </summary>
    Public Shared Function NombreAmenaza(ByVal idEstudioAmenaza As Integer)
        Dim DaoEstudio As New DaoEstudioAmenaza
        Dim EstudioAmenaza As DsEstudioAmenaza
        EstudioAmenaza = DaoEstudio.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
        Return EstudioAmenaza.TblEstudioAmenaza(0).descripcionAmenaza
    End Function
    ''' <summary>
    ''' Returns the "nombresitio" column of the first row of the first table.
    ''' </summary>
    Public Shared Function NombreSitio(ByVal idSitio As Integer)
        Dim DaoSitio As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.DaoSitio

        'Consultar el sitio
        Dim ds As DataSet = DaoSitio.ConsultarSitioporIdSitioSeleccionado(idSitio)
        Return ds.Tables(0).Rows(0)("nombresitio")
    End Function
    ''' <summary>
    ''' Runs while the report is being processed. The sender is the processing instance, and the
    ''' data must be bound to it rather than to this definition object.
    ''' </summary>
    Protected Sub EvaluacionCumplimientoControles_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)

        ' definir estructura de encantdos
        Dim daohallazgo As New audDaoHallazgos
        Dim daoRecomendacionesHallazgos As New audDaoRecomendacionesHallazgos
        Dim idEtapa As String
        idEtapa = Me.IdEtapa
        Dim dtHallazgo As DataTable
        Dim dsEvaluacionCumplimiento As DataSet

        Dim daoEvaluacioCumplimiento = New audDaoEvaluacionCumplimiento
        ' The study id is turned into text with CStr; an unset IdEstudio is 0 and goes to the
        ' query as "0".
        dsEvaluacionCumplimiento = daoEvaluacioCumplimiento.ConsultarEvaluacionPorSitioyamenaza("", "", idEtapa, CStr(Me.IdEstudio))

        ' Merge copies the schema and rows of the first returned table into a new table whose name
        ' matches the DataMember set below.
        dtHallazgo = New DataTable("Table")
        dtHallazgo.Merge(dsEvaluacionCumplimiento.Tables(0))

        ' The report binds to the table named "Table"; renaming the table above without changing
        ' this breaks the binding.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtHallazgo
    End Sub
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Joins the licence caption and the company name from the first row of the licence query with
    ''' one space. For example, the caption "Licencia" and the name "ACME" give "Licencia ACME".
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioConf As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoNombreEmpresa As New DaoEmpresa
        Dim ds As DataSet = daoNombreEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region
End Class
