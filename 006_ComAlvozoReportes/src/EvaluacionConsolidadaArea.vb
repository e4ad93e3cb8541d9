' Defines a Telerik report that lists consolidated audit evaluation results grouped by
' organizational area for one company and one study. Setting IdEmpresa, IdSitio or IdEstudio
' copies the value into the report parameter of the same name. At render time the NeedDataSource
' handler reads the company and study parameters back, fetches the grouped rows and binds them as
' the detail data. The many shared functions feed expressions in the report layout: most return
' localized captions, while the Promedio functions run a separate consolidated-average query and
' pick one column from its first row. Parameters must therefore be assigned before the report is
' processed.
Option Strict Off
Imports System.Data
Imports System.Data.SqlClient
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.DTO
Imports Com.Alvozo.AccesoDatosImpl


Partial Public Class EvaluacionConsolidadaArea
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource empty is what makes Telerik raise NeedDataSource during processing,
        ' so the data is loaded from the parameter values in effect at render time rather than at
        ' construction.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is updated first because NeedDataSource reads the parameter, not the
            ' backing field; the field only serves the getter.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _IdSitio As String
    Public Property IdSitio As String
        Get
            Return _IdSitio
        End Get
        Set(value As String)
            InicializarSitio(value)
            _IdSitio = value
        End Set
    End Property

    Protected Sub InicializarSitio(IdSitio As String)
        Me.ReportParameters("IdSitio").Value = IdSitio
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Resolves the company configuration service through the service locator and returns the name
    ''' in the first row. With no declared return type and Option Strict Off, the result is typed
    ''' Object. An id with no matching company leaves no row 0 to read.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        'Referencia a la capa de negocio
        Dim negocio As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        negocio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = negocio.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Caption functions like this one return text from the Idioma resources, so report text boxes
    ''' can call them in expressions and show wording for the current UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    ''' <summary>
    ''' Loads the study through the risk-management stage one service and returns the name from the
    ''' first row, following the same pattern as NombreEmpresaActual.
    ''' </summary>
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim ds As DsEstudio
        Dim negocio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        negocio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = negocio.CargarEstudio(IdEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Reporte() As String
        Return My.Resources.Idioma.ResumenConsolidadoArea
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function

    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMPDatosVerificados
    End Function

    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.PorcentajeExactitud
    End Function

    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function

    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function

    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    Public Shared Function Hallazgo() As String
        Return My.Resources.Idioma.HallazgoPruebaSustantiva
    End Function

    ''' <summary>
    ''' Each Promedio function below runs PromedioConsolidadoArea afresh with an empty third
    ''' argument and reads one column of row 0. CStr raises an error if that column holds DBNull,
    ''' and an empty result has no row 0.
    ''' </summary>
    Public Shared Function PromedioValorPEE5(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("proAreaPE"))
    End Function

    Public Shared Function PromedioTextoPEE5(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("descripcionProAreaPE_AC"))
    End Function

    Public Shared Function PromedioPuntaje(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("proAreaPuntajeMaximo"))
    End Function

    Public Shared Function PromedioPorcentaje(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        ' The percentage is formatted with at least one integer digit and exactly two decimals,
        ' e.g. 87.456 becomes "87.46" and 0.5 becomes "0.50".
        Return Format(ds.Tables(0).Rows(0).Item("proAreaPorcentajeCumplimiento"), "#0.00")
    End Function

    Public Shared Function PromedioValorPEE7(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("valorProAreaPE"))
    End Function

    Public Shared Function PromedioTextoPEE7(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("descripcionProAreaPE"))
    End Function

    Public Shared Function PromedioValorRRE7(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("valorProAreaRR"))
    End Function

    Public Shared Function PromedioTextoRRE7(IdEmpresa As Integer, IdEstudio As Integer) As String
        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        Return CStr(ds.Tables(0).Rows(0).Item("descripcionProAreaRR"))
    End Function

    ''' <summary>
    ''' The integer is converted to String implicitly, which Option Strict Off permits, e.g. 3
    ''' becomes "3".
    ''' </summary>
    Public Shared Function PromedioRRE7(valorPromedio As Integer) As String
        Return valorPromedio
    End Function

    Public Shared Function Opinion() As String
        Return My.Resources.Idioma.OpinionAuditoriaPruebas
    End Function

    Private Sub Evaluacion_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the runtime processing instance, not this definition object, so both
        ' parameter lookups and the data binding must go through it.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        ' Both ids are turned into strings before they are passed on; IdSitio is not read here.
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim dao As New audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = dao.PromedioAgrupadoArea(IdEmpresa, IdEstudio, "")

        ' Merging copies the rows and schema of the first result table into a new table named
        ' "Table". The binding then no longer depends on the name the DataSet gave its table, and
        ' the name matches the DataMember set below.
        Dim dt As New DataTable("Table")
        dt.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria

    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim negocio As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        negocio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim ds As DataSet = daoEmpresa.LicenciaAdquirida()
        ' The caption is the localized licence label, a space, then the nombreEmpresa value from
        ' the first row of the acquired-licence query, e.g. label "Licencia" and name "X" give
        ' "Licencia X".
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
