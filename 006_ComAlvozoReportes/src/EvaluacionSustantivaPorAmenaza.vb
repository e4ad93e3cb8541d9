' Builds a Telerik report that lists substantive evaluation results per threat for one company and
' study. Each of IdEmpresa, IdSitio and IdEstudio first writes its value into the report parameter
' of the same name and then into a backing field, so the report definition and the code-behind
' stay in step. Set these properties before rendering, because the NeedDataSource handler reads
' IdEmpresa and IdEstudio when it fetches rows. Most shared functions return localized strings
' from the Idioma resources for the title, columns and footer. A few query a service or DAO and
' return a value from the first row of the result.
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports System.Data.OleDb
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class EvaluacionSustantivaPorAmenaza
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Backing fields for the header properties; each setter assigns its field only after the
    ''' report parameter write has completed.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _IdSitio As String
  
    Private _idEstudio As Integer

#Region "Encabezado"
    Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written first, so if no parameter of this name exists the setter
            ' fails and the field keeps its previous value.
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Resolves the company configuration service through the locator, loads that company's dataset
    ''' and returns the name from its first row; an id with no row makes the index lookup fail.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim datos As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return datos.TblEmpresa(0).nombreEmpresa
    End Function
    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        Me.InitializeComponent()
        ' Leaving DataSource empty means rows arrive only through the NeedDataSource handler,
        ' which Telerik raises when the report has no data source.
        Me.DataSource = Nothing
        ' Add any initialization after the InitializeComponent() call.
    End Sub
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

    Property IdSitio() As String
        Get
            Return Me._IdSitio
        End Get
        Set(ByVal value As String)
            ' Uses the same order as IdEmpresa: parameter first, then field.
            Me.InicializarSitio(value)
            Me._IdSitio = value
        End Set
    End Property
    Protected Sub InicializarSitio(ByVal IdSitio As String)
        Me.ReportParameters("IdSitio").Value = IdSitio
    End Sub

    ''' <summary>
    ''' Esta funcion devuelve al parametro IdEstudio de este modo podemos hablar un idioma con el sitema y otro en la vista
    ''' </summary>
    ''' <value>Identificador del estudio contratado</value>
    ''' <remarks>Se usa para validar el estudio contratado y su orden de etapas</remarks>
    Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter feeds the report definition, while the field is what the code-behind
            ' reads during the data fetch.
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

#End Region

#Region "Encabezado Custom"
#End Region

#Region "Nombres"
    ''' <summary>
    ''' Este metodo se usa para traer el nombre del estudio seg?n el codigo
    ''' </summary>
    ''' <param name="IdEstudio">Identificador de estudio</param>
    ''' <returns>Nombre del estudio contratado</returns>
    ''' <remarks>Busca en la base de datos</remarks>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        ' Loads the study through the stage-one risk management service and returns the first
        ' row's name; an id with no matching row fails on the index.
        Dim servicio As ISistemaGestionRiesgosEtapaUno = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio
        datos = servicio.CargarEstudio(IdEstudio)
        Return datos.TblEstudio(0).nombreEstudio
    End Function

#End Region

#Region "Titulo"
    Public Shared Function ReporteEvaluacionSustantiva() As String
        Return My.Resources.Idioma.ReporteResumenConfiabilidadPorAmenaza
    End Function
#End Region

#Region "Columnas"
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function
    ''' <summary>
    ''' PEEtapa5 and PEEtapa7 return the same PEDespuesPruebas resource, so both headers show
    ''' identical text.
    ''' </summary>
    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PEDespuesPruebas
    End Function
    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMP
    End Function
    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.PorcentajeConfiabilidad
    End Function
    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PEDespuesPruebas
    End Function
    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRDespuesPruebas
    End Function

    ''' <summary>
    ''' Maps an average score and a company to protection text using the DAO lookup; only the
    ''' proteccionExistente column of the first row is read.
    ''' </summary>
    Public Shared Function PromedioPEE5(ByVal promedio As Integer, ByVal idEmpresa As Integer) As String
        Dim DaoEstudioAmenaza As New DaoEstudioAmenaza
        Dim resultado As DataSet = DaoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(promedio, idEmpresa)
        Return resultado.Tables(0).Rows(0)("proteccionExistente")
    End Function

    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    ''' <summary>
    ''' PromedioPEE7 and PromedioRRE7 send the average to the same compliance lookup. The first
    ''' reads textoPE and the second reads textoRR from the first row, so both use one scale but
    ''' show different labels.
    ''' </summary>
    Public Shared Function PromedioPEE7(ByVal promedio As Integer) As String
        Dim DaoEstudioAmenaza As New DaoEstudioAmenaza
        Dim resultado As DataSet = DaoEstudioAmenaza.ConsultarColorYTextoCumplimientoControles(promedio)
        Return resultado.Tables(0).Rows(0)("textoPE")
    End Function
    Public Shared Function PromedioRRE7(ByVal promedio As Integer) As String
        Dim DaoEstudioAmenaza As New DaoEstudioAmenaza
        Dim resultado As DataSet = DaoEstudioAmenaza.ConsultarColorYTextoCumplimientoControles(promedio)
        Return resultado.Tables(0).Rows(0)("textoRR")
    End Function

    Public Shared Function Hallazgo() As String
        Return My.Resources.Idioma.HallazgoPruebaSustantiva
    End Function
    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    ''' <summary>
    ''' PC returns the same resource as Confiabilidad.
    ''' </summary>
    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeConfiabilidad
    End Function
    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.Amenazas
    End Function
    Public Shared Function Opinion() As String
        Return My.Resources.Idioma.OpinionAuditoriaPruebas
    End Function
#End Region
#Region "Grafica amenaza"
    ''' <summary>
    ''' The sender is the processing-time report instance rather than this definition object, so the
    ''' data is attached to it.
    ''' </summary>
    Private Sub EvaluacionSustantivaPorAmenaza_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim dao As audDaoCuestionario
        dao = New audDaoCuestionario
        ' Only IdEmpresa and IdEstudio from the properties drive the query; IdSitio is not passed
        ' here.
        Dim ds As DataSet = dao.ResultadoAmenazaPorSitio(IdEmpresa, IdEstudio, "")
        Dim report As telerik.Reporting.Processing.Report = DirectCast(sender, telerik.Reporting.Processing.Report)
        ' Merging into a new table named "Table" copies the schema and rows of the first result
        ' table, so the DataMember set below matches whatever name the DAO gave its table.
        Dim _tabla As New DataTable("Table")
        _tabla.Merge(ds.Tables(0))
        report.DataMember = "Table"
        report.DataSource = _tabla
    End Sub
#End Region
#Region "Footer"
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
    ''' <summary>
    ''' The footer text is the localized Licencia label, one space, and the company name from the
    ''' first row returned by LicenciaAdquirida.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim DaoEmpresa As New DaoEmpresa
        Dim resultado As DataSet = DaoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & resultado.Tables(0).Rows(0)("nombreEmpresa")
    End Function
#End Region
End Class
