' Defines a Telerik report for the substantive test scope of an audit study. The host sets
' IdEmpresa and IdEstudio, and each setter copies its value into the matching report parameter.
' Rendering then raises NeedDataSource, which uses those two ids to load the rows and bind them.
' Shared functions supply header text: study and company names loaded through the service locator,
' localized labels from the Idioma resources, and a licence line from the company data access
' object.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports System

Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


Partial Public Class AlcancePruebaSustantiva
    Inherits Telerik.Reporting.Report
    Sub New()
        InitializeComponent()
        ' Leaving DataSource unset makes Telerik raise NeedDataSource at render time, so data is
        ' fetched only after IdEmpresa and IdEstudio have been assigned.
        Me.DataSource = Nothing
    End Sub
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the backing field, so expressions bound to
            ' the IdEstudio parameter see the same value the property returns.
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
            ' Same pattern as IdEstudio: the IdEmpresa report parameter is written first, then the
            ' field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Loads the whole study record through the stage-one risk service and returns the name from
    ''' its first TblEstudio row, so the study must exist for row zero to be read. The return type
    ''' is not declared, so callers receive an Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim datosEstudio As DsEstudio
        Dim logicaEstudio As ISistemaGestionRiesgosEtapaUno

        logicaEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datosEstudio = logicaEstudio.CargarEstudio(idEstudio)
        Dim nombreEstudio As String
        nombreEstudio = datosEstudio.TblEstudio.Item(0).nombreEstudio
        Return nombreEstudio
    End Function
    ''' <summary>
    ''' Same lookup as obtenerNombreEstudio, but returns the company name stored on the study row;
    ''' the study is loaded again on each call.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim datosEstudio As DsEstudio
        Dim logicaEstudio As ISistemaGestionRiesgosEtapaUno

        logicaEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datosEstudio = logicaEstudio.CargarEstudio(idEstudio)
        Dim nombreEmpresaEstudio As String
        nombreEmpresaEstudio = datosEstudio.TblEstudio.Item(0).nombreEmpresa

        Return nombreEmpresaEstudio
    End Function
    ''' <summary>
    ''' Each label function returns one localized string from the Idioma resources, so header text
    ''' follows the current UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Pagina = My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Id = My.Resources.Idioma.Id
    End Function
    Public Shared Function descripcion() As String
        descripcion = My.Resources.Idioma.Descripcion
    End Function
    Public Shared Function Tecnica() As String
        Tecnica = My.Resources.Idioma.Tecnicaverifica
    End Function
    Public Shared Function Cifra() As String
        Cifra = My.Resources.Idioma.CifrCritica
    End Function
    Public Shared Function Auditoria() As String
        Auditoria = My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function Amenaza() As String
        Amenaza = My.Resources.Idioma.Amenaza
    End Function
    Public Shared Function AmenazaImpactada() As String
        AmenazaImpactada = My.Resources.Idioma.AmenazaImpactada
    End Function
    Public Shared Function Escenario() As String
        Escenario = My.Resources.Idioma.EscenariosImpactadosAmenazas
    End Function
    Public Shared Function ObjetivoControl() As String
        ObjetivoControl = My.Resources.Idioma.ObjetivosControlImpactadosAmenaza
    End Function
    Public Shared Function NombreEmpresa() As String
        NombreEmpresa = My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteAlcancePruebaSustantiva() As String
        ReporteAlcancePruebaSustantiva = My.Resources.Idioma.AlcancePruebaSustantiva
    End Function
    Public Shared Function Modulo() As String
        Modulo = My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        ModuloDato = My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaReporte() As String
        FechaReporte = My.Resources.Idioma.FechaReporte
    End Function


    Private Sub AlcancePruebaSustantiva_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim objAudCifrTmp As New audCifra
        Dim ds As DataSet

        ' Both ids are read here, so they must be set before rendering; an id never assigned is
        ' still zero when the query runs.
        ds = objAudCifrTmp.ReporteAlcancePruebaSustantiva(Me.IdEmpresa, Me.IdEstudio)

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dt As New DataTable("Table")
        ' Only the first result table is used; Merge copies its schema and rows into a table named
        ' Table, matching the DataMember set next.
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        ' Binding goes on the processing instance passed as sender, so the data applies to this
        ' rendering run.
        processingReport.DataSource = dt
    End Sub
    Public Shared Function Licencia() As String
        Dim configuracion As IConfiguracionEmpresa
        configuracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmp As New DaoEmpresa
        Dim ds As DataSet
        ds = daoEmp.LicenciaAdquirida()

        ' Reads nombreEmpresa from the first row of the acquired-licence query and appends it
        ' after the localized Licencia label, separated by a space.
        Licencia = My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
