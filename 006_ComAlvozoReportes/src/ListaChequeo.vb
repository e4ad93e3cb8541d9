' Defines a Telerik checklist report that loads its rows from one of two data-access calls, chosen
' by the Etapa property. Setting IdEmpresa, IdEstudio, Sitio or Etapa writes the value into the
' report parameter of the same name and then into a backing field. The NeedDataSource handler
' reads those fields, so all four must be set before the report is processed. The shared functions
' supply localized label text from the Idioma resources, plus company, study and licence names
' fetched through the service locator or a data-access object.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Partial Public Class ListaChequeo
    Inherits Telerik.Reporting.Report

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Leaving DataSource empty makes Telerik raise NeedDataSource at processing time, which is
        ' where the rows are actually loaded.
        Me.DataSource = Nothing
    End Sub
#Region "Propiedades"

    Private _idEmpresa As Integer

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so an exception while setting the
            ' parameter leaves the old field value in place.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        ' Resolves the company configuration service from the locator and casts it to the
        ' interface this code needs.
        Dim configEmp As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim pDs As DsEmpresa

        pDs = configEmp.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row only; if no company row comes back, indexing row 0
        ' throws instead of returning an empty value.
        Return pDs.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function SitiodePrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function TecnicadeVerificacion() As String
        Return My.Resources.Idioma.Tecnicaverifica
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    Private _idEstudio As Integer

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Follows the same order as IdEmpresa: the IdEstudio parameter first, then the field
            ' the data handler reads.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property


    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub


    Private _Sitio As String
    Public Property Sitio() As String
        Get
            Return _Sitio
        End Get
        Set(ByVal value As String)
            ' Sitio is passed to the data query only when Etapa is "F"; on every other path it
            ' lives only in the report parameter.
            InicializarSitio(value)
            _Sitio = value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal Sitio As String)
        Me.ReportParameters("Sitio").Value = Sitio
    End Sub

    Private _Etapa As String
    Public Property Etapa() As String
        Get
            Return _Etapa
        End Get
        Set(ByVal value As String)
            ' Etapa picks the data source in CheckListE7_NeedDataSource, so changing it after
            ' processing has started has no effect on the rows already loaded.
            InicializarEtapa(value)
            _Etapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal Etapa As String)
        Me.ReportParameters("Etapa").Value = Etapa
    End Sub

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer) As Object
        Dim ServEstudioE1 As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim pDs As DsEstudio
        pDs = ServEstudioE1.CargarEstudio(IdEstudio)

        ' Like NombreEmpresaActual, this reads the first study row and throws if the study does
        ' not exist.
        Return pDs.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteListaComprobacion() As String
        Return My.Resources.Idioma.ReporteListaComprobacionCifra
    End Function
    Public Shared Function S() As String
        Return My.Resources.Idioma.S
    End Function
    Public Shared Function CS() As String
        Return My.Resources.Idioma.CS
    End Function
    Public Shared Function SAV() As String
        Return My.Resources.Idioma.SAV
    End Function
    Public Shared Function N() As String
        ' N returns the NS resource, matching the abbreviation that Referencia uses for the
        ' unsatisfactory entry.
        Return My.Resources.Idioma.NS
    End Function
    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function
    Public Shared Function Referencia() As String
        ' Builds a legend of abbreviation/meaning pairs, for example "* S: <Satisfactorio>; CS:
        ' <ExcepcionLeve>; SAV: <ExcepcionSignificativa>; NS: <NoSatisfactorio>", where each
        ' bracketed part is the localized resource text; only the last pair has no trailing "; ".
        Dim Satisfactorio As String = My.Resources.Idioma.S + ": " + My.Resources.Idioma.Satisfactorio + "; "
        Dim ExcepcionLeve As String = My.Resources.Idioma.CS + ": " + My.Resources.Idioma.ExcepcionLeve + "; "
        Dim ExcepcionSignificativa As String = My.Resources.Idioma.SAV + ": " + My.Resources.Idioma.ExcepcionSignificativa + "; "
        Dim NoSatisfactorio As String = My.Resources.Idioma.NS + ": " + My.Resources.Idioma.NoSatisfactorio
        Return "* " + Satisfactorio + ExcepcionLeve + ExcepcionSignificativa + NoSatisfactorio
    End Function
    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Cifra() As String
        Return My.Resources.Idioma.DatoVerificar
    End Function
    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.Tecnicaverifica
    End Function
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function
    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Private Sub CheckListE7_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance, so the data is set on it rather than on Me. This
        ' keeps the report definition's DataSource empty for later runs.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim pLista As New DataTable("Table")

        ' The comparison is exact and case-sensitive. An Etapa of Nothing, "f" or any other value
        ' takes the questionnaire branch.
        If Etapa = "F" Then
            Dim pListaChequeoRef As New audCifra
            Dim ds = pListaChequeoRef.ReporteListaChequeo(IdEmpresa, IdEstudio, Sitio)
            ' Only the first table of the returned DataSet is merged into the table named "Table".
            ' That name must match the DataMember assigned below.
            pLista.Merge(ds.Tables(0))
        Else
            Dim cuestionario As New audDaoCuestionario
            Dim ds = cuestionario.ReporteListaChequeo(IdEmpresa, IdEstudio)
            pLista.Merge(ds.Tables(0))
        End If

        processingReport.DataMember = "Table"
        processingReport.DataSource = pLista
    End Sub

    Public Shared Function Licencia() As String
        Dim Serv As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim accesoDato As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds = accesoDato.LicenciaAdquirida()
        ' Reads nombreEmpresa from the first row of the licensed-company result and appends it
        ' after the Licencia text and a single space.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
#End Region


End Class
