' Defines a report that lists existing protection by scenario and threat for one study. Setting
' IdEmpresa or IdEstudio copies the value into the matching report parameter and then stores it in
' a field. When the report engine asks for data, the NeedDataSource handler reads IdEstudio, loads
' that study's rows through a data-access object obtained from a locator, and binds the first
' table to the processing report. The shared functions return localized caption text from the
' resource class, plus company, study and license names looked up through services. ExisteInfo
' runs the same query so a caller can check whether the study has any rows.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ObtenerEtiquetas
Imports Com.Alvozo.Logica
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports System.Linq
Imports Telerik.Reporting.Processing
Imports System
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl

Partial Public Class ReporteProteccionExistentePorEscenarioAmenaza
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Backing field for IdEmpresa; it is written only through the property setter, after the
    ''' report parameter.
    ''' </summary>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Backing field for IdEstudio, read by the NeedDataSource handler to choose which study's rows
    ''' are loaded.
    ''' </summary>
    Private _idEstudio As Integer

    Public Sub New()
        InitializeComponent()
        ' With no design-time data source, the rows come only from the NeedDataSource handler.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so if the parameter lookup in
            ' InicializarEmpresa throws, the field keeps its previous value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' Copies the id into the report parameter named "IdEmpresa" so that report expressions can
        ' read it.
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' There is no As clause, so the name is returned as Object. Only the first row of the company
    ''' table is read, so the id is expected to match a stored company.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = servicio.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Loads the study through the service and returns the name from the first row. The result is
    ''' returned as Object because there is no As clause.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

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

    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' As with IdEmpresa, the parameter is set first and the field second.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Performs the same lookup as obtenerNombreEstudio and returns the name of the study's first
    ''' row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = servicio.CargarEstudio(IdEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function


    ''' <summary>
    ''' Returns the EvaluacionControles resource text, not a text that matches the function's name.
    ''' </summary>
    Public Shared Function ReporteProteccionExistentePorEscenarioYAmenaza() As String
        Return My.Resources.Idioma.EvaluacionControles
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function CriteriosEvaluacion() As String
        Return My.Resources.Idioma.CriteriosEvaluacion
    End Function

    Public Shared Function ControlesExistentes() As String
        Return My.Resources.Idioma.ControlesExistentes
    End Function

    Public Shared Function Frecuencia() As String
        Return My.Resources.Idioma.Frecuencia
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function Control() As String
        Return My.Resources.Idioma.Control
    End Function

    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function RiesgoDespuesDeControles() As String
        Return My.Resources.Idioma.RiesgoDespuesDeControles
    End Function

    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function

    Public Shared Function RiesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function

    Public Shared Function PromedioPorClaseControl() As String
        Return My.Resources.Idioma.PromedioPorClaseControl
    End Function

    Public Shared Function CumpleLaMezcla() As String
        Return My.Resources.Idioma.CumpleLaMezcla
    End Function

    ''' <summary>
    ''' Turns a flag into the localized yes or no word: True gives the Si text and False gives the
    ''' No text.
    ''' </summary>
    Public Shared Function CumpleMezcla(ByVal criterio As Boolean) As String
        If (criterio) Then
            Return My.Resources.Idioma.Si
        Else
            Return My.Resources.Idioma.No
        End If
    End Function

    ''' <summary>
    ''' True gives the Razonable text and False gives the NoRazonable text.
    ''' </summary>
    Public Shared Function CostoBen(ByVal criterio As Boolean) As String
        If (criterio) Then
            Return My.Resources.Idioma.Razonable
        Else
            Return My.Resources.Idioma.NoRazonable
        End If
    End Function

    Public Shared Function CostoBeneficio() As String
        Return My.Resources.Idioma.CostoBeneficio
    End Function

    Public Shared Function Tipo() As String
        Return My.Resources.Idioma.Tipo
    End Function

    Public Shared Function Clase() As String
        Return My.Resources.Idioma.Clase
    End Function

    ''' <summary>
    ''' Runs each time the engine needs data for a render, so a changed IdEstudio is used on the
    ''' next run.
    ''' </summary>
    Private Sub ReporteProteccionExistentePorEscenarioAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim daoProteccionExistenteRiesgoResidual As IDaoProteccionExistenteRiesgoResidual
        daoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)

        ' The sender is the processing instance that is being rendered, so the binding below
        ' applies to that run and not to the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim dataBase As IDataBase
        dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The table is named "Table" to match the DataMember that is set below.
        Dim dt As New System.Data.DataTable("Table")

        ' Merge copies the columns and rows of the query's first table into dt. If IdEstudio was
        ' never set, the query runs with 0.
        dt.Merge(daoProteccionExistenteRiesgoResidual.ReporteProteccionExistentePorEscenarioAmenaza(Me.IdEstudio).Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    ''' <summary>
    ''' Runs the same query as the NeedDataSource handler and returns True when its first table has
    ''' at least one row. The result is returned as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer)
        Dim daoProteccionExistenteRiesgoResidual As IDaoProteccionExistenteRiesgoResidual
        daoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        Dim ds As DataSet
        ds = daoProteccionExistenteRiesgoResidual.ReporteProteccionExistentePorEscenarioAmenaza(IdEstudio)

        If (ds.Tables(0).Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        ' Returns the ModuloAuditoria resource text.
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        ' The DAO is created directly here, not obtained through the locator.
        dao = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ds = dao.LicenciaAdquirida()
        ' Joins the Licencia text, a space and nombreEmpresa from the first license row. For
        ' example, the text "Licencia" and the name "X" give "Licencia X".
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
