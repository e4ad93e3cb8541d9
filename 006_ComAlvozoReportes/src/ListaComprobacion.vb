' A Telerik report that lists the checklist controls of one study and stage, with shared helper
' functions the layout can call for localized captions and for the current company, study and
' license names. Setting IdEmpresa, IdEstudio or IdEtapa first copies the value into the report
' parameter of the same name, then stores it in the backing field. When the engine raises
' NeedDataSource, the handler reads IdEstudio and IdEtapa, asks the audit data object for the
' guide data, and binds a copy of its first table. Both properties are read at that moment, so
' they should be assigned before the report is processed.
Imports Com.Alvozo.LogicaNegocio
Imports System.Resources
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl

Partial Public Class ListaComprobacion
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()

        '
        'Required For telerik Reporting Designer support
        '
        InitializeComponent()

        ' Leaving DataSource empty makes the engine raise NeedDataSource, where the data is
        ' actually bound.
        Me.DataSource = Nothing

    End Sub
   
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field. This relies on a report parameter named
            ' IdEmpresa that is defined by InitializeComponent.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The function has no As clause, so it returns Object. It resolves the company configuration
    ''' service, loads the company, and reads the name from row 0 of TblEmpresa, so it assumes the
    ''' id matches at least one row.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim configEmpresa As Configuracion.IConfiguracionEmpresa
        Dim ds As DsEmpresa


        configEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ds = configEmpresa.CargarEmpresa(IdEmpresa)

        Return ds.TblEmpresa(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' These shared caption functions read My.Resources.Idioma, so the text follows the resource
    ''' lookup for the current UI culture.
    ''' </summary>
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

    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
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
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Unlike the other ids, the stage is a String, and it is passed unchanged to the parameter and
    ''' to ReporteImprimirGuia.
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
    ''' The study name is read the same way as the company name: from row 0 of TblEstudio, through
    ''' the stage-one risk service.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim sistemaRiesgos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim ds As DsEstudio

        sistemaRiesgos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = sistemaRiesgos.CargarEstudio(IdEstudio)

        Return ds.TblEstudio(0).nombreEstudio

    End Function

    Public Shared Function ReporteListaComprobacion() As String
        Return My.Resources.Idioma.ReporteListaComprobacionControles
    End Function

    ''' <summary>
    ''' S, CS, SAV and N are the same abbreviation resources that Referencia pairs with their full
    ''' wording.
    ''' </summary>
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
        Return My.Resources.Idioma.N
    End Function

    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function

    Public Shared Function Controles() As String
        Return My.Resources.Idioma.Controles
    End Function

    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function


    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Private Sub ListaComprobacion_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim etapaE6yE7 As audEjecutarAuditoria.audDaoControlesE6yE7
        Dim ds As DataSet
        Dim dt As DataTable
        Dim etapaSuperior As String

        etapaE6yE7 = New audEjecutarAuditoria.audDaoControlesE6yE7

        etapaSuperior = IdEtapa
      
        ' Only the study and stage filter the guide. The four trailing arguments are passed as
        ' empty strings.
        ds = etapaE6yE7.ReporteImprimirGuia(IdEstudio, etapaSuperior, "", "", "", "")

        With CType(sender, Telerik.Reporting.Processing.Report)
            ' Merging into a new table named "Table" copies the schema and rows, giving DataMember
            ' a fixed name whatever the source table is called. Binding the processing instance
            ' passed as sender affects the run being rendered.
            dt = New Data.DataTable("Table")
            dt.Merge(ds.Tables(0))
            .DataMember = "Table"

            .DataSource = dt
        End With


    End Sub
    


    ''' <summary>
    ''' The name comes from DaoEmpresa.LicenciaAdquirida. The result is the license caption, a
    ''' space, and nombreEmpresa from row 0.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim configEmpresa As Configuracion.IConfiguracionEmpresa
        Dim empresaDao As ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        configEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        empresaDao = New ConfiguracionEmpresa.DaoEmpresa
        ds = empresaDao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Builds a legend such as "* S: &lt;always text&gt;; CS: &lt;almost always text&gt;; SAV:
    ''' &lt;only sometimes text&gt;; N: &lt;never text&gt;". Each entry ends in "; " except the last
    ''' one.
    ''' </summary>
    Public Shared Function Referencia() As String
        Dim siempre As String = My.Resources.Idioma.S + ": " + My.Resources.Idioma.Siempre + "; "
        Dim casiSiempre As String = My.Resources.Idioma.CS + ": " + My.Resources.Idioma.CasiSiempre + "; "
        Dim soloAlgunasVeces As String = My.Resources.Idioma.SAV + ": " + My.Resources.Idioma.SoloAlgunasVeces + "; "
        Dim nunca As String = My.Resources.Idioma.N + ": " + My.Resources.Idioma.Nunca
        Return "* " + siempre + casiSiempre + soloAlgunasVeces + nunca
    End Function

End Class
