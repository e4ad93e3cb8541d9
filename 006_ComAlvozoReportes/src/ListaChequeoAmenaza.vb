' Builds a Telerik threat checklist report for one company and one study. Setting IdEmpresa,
' IdEstudio, Sitio or Etapa writes the value into the report parameter of the same name and then
' into its backing field. When the report is processed, the NeedDataSource handler reads the
' stored company and study ids, fetches the checklist rows through audDaoCuestionario and binds
' them as "Table". So both ids must be set before rendering. The shared functions return localized
' captions from My.Resources.Idioma, or look up the company, study and license names through the
' service locator or DAOs.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl


Partial Public Class ListaChequeoAmenaza
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backing fields for the properties below; the ids stay 0 and the strings Nothing until their
    ''' setters run.
    ''' </summary>
    Private _idEmpresa As New Integer
    Private _idEstudio As New Integer
    Private _Sitio As String
    Private _Etapa As String

    Public Sub New()
        MyBase.New()

        ' This call is required by the Telerik Report Designer.
        InitializeComponent()

        ' With no data source set, Telerik raises NeedDataSource at processing time, so the
        ' handler below supplies the rows.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the field, so parameter and property agree.
            ' This relies on a parameter named IdEmpresa being defined for the report.
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the name comes back as Object. Only the first TblEmpresa row
    ''' is read, and an id with no matching row makes that indexer throw.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim objEmpresa As IConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim cargar As DsEmpresa = objEmpresa.CargarEmpresa(IdEmpresa)
        Dim nombreEmpresa As String = cargar.TblEmpresa(0).nombreEmpresa
        Return nombreEmpresa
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

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property Sitio() As String
        Get
            Return _Sitio
        End Get
        Set(ByVal value As String)
            Me.InicializarSitio(value)
            _Sitio = value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal Sitio As String)
        Me.ReportParameters("Sitio").Value = Sitio
    End Sub

    Public Property Etapa() As String
        Get
            Return _Etapa
        End Get
        Set(ByVal value As String)
            Me.InicializarEtapa(value)
            _Etapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal Etapa As String)
        Me.ReportParameters("Etapa").Value = Etapa
    End Sub

    ''' <summary>
    ''' Same lookup pattern as NombreEstudioActual's company counterpart: resolves the stage-one
    ''' risk service, loads the study and returns the first row's nombreEstudio as Object.
    ''' </summary>
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        'definicion de objetos
        Dim clasSGR As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio

        clasSGR = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        dsEstudio = clasSGR.CargarEstudio(IdEstudio)

        Dim nombreEstudio As String = dsEstudio.TblEstudio(0).nombreEstudio

        Return nombreEstudio
    End Function

    Public Shared Function ReporteListaComprobacion() As String
        Return My.Resources.Idioma.ReporteListaComprobacionAmenaza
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

    ''' <summary>
    ''' Returns the NS resource, the same abbreviation that closes the Referencia legend.
    ''' </summary>
    Public Shared Function N() As String
        Return My.Resources.Idioma.NS
    End Function

    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function

    Public Shared Function Referencia() As String
        ' Each abbreviation resource is paired with its meaning as "abbr: meaning; ". The last
        ' pair has no trailing separator, and the whole legend is prefixed with "* ".
        Dim dato1 As String = My.Resources.Idioma.S + ": " + My.Resources.Idioma.Satisfactorio + "; "
        Dim dato2 As String = My.Resources.Idioma.CS + ": " + My.Resources.Idioma.ExcepcionLeve + "; "
        Dim dato3 As String = My.Resources.Idioma.SAV + ": " + My.Resources.Idioma.ExcepcionSignificativa + "; "
        Dim dato4 As String = My.Resources.Idioma.NS + ": " + My.Resources.Idioma.NoSatisfactorio
        Return "* " + dato1 + dato2 + dato3 + dato4
    End Function

    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Cifra() As String
        Return My.Resources.Idioma.DatoVerificar
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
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

        ' The data is bound on the processing instance passed as sender, not on the report
        ' definition, so it affects only this rendering run.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim idt As DataTable = New DataTable("Table")

        Dim objCuestionarioAmenaza As audDaoCuestionario = New audDaoCuestionario()

        Dim _AmenazaDt As DataSet
        ' Only the company and study ids go to the query; Sitio and Etapa reach the report through
        ' its parameters alone.
        _AmenazaDt = objCuestionarioAmenaza.ReporteListaChequeoAmenaza(IdEmpresa, IdEstudio)

        ' Merging copies the schema and rows of the first returned table into idt, so the data
        ' carries the name "Table" that DataMember expects.
        idt.Merge(_AmenazaDt.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = idt


    End Sub

    Public Shared Function Licencia() As String
        Dim objempresa As IConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim objempresaDao As ConfiguracionEmpresa.DaoEmpresa = New ConfiguracionEmpresa.DaoEmpresa()
        Dim dtLic As DataSet
        dtLic = objempresaDao.LicenciaAdquirida()
        ' Takes nombreEmpresa from the first row of the first table of the license DataSet. The &
        ' operator converts that Object value to text after the localized Licencia caption and a
        ' space.
        Return My.Resources.Idioma.Licencia + " " & dtLic.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
