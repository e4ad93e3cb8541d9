Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Ficha técnica de la aplicación caracterizada en el estudio.
''' </summary>
Partial Public Class ReporteFichaTecnicaAplicacion
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' NeedDataSource fires because DataSource is Nothing; the application sheet is loaded there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The setter updates the report parameter first, and that parameter is what the
            ' handler reads.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The study id picks the application whose sheet is printed.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' The title and field captions come from the culture-dependent resources.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteFichaTecnicaAplicacion
    End Function

    Public Shared Function NombreAplicacion() As String
        Return My.Resources.Idioma.NombreAplicacion
    End Function

    Public Shared Function ObjetivoAplicacion() As String
        Return My.Resources.Idioma.ObjetivoAplicacion
    End Function

    Public Shared Function ClientesAplicacion() As String
        Return My.Resources.Idioma.ClientesAplicacion
    End Function

    Public Shared Function InformacionManeja() As String
        Return My.Resources.Idioma.InformacionManeja
    End Function

    Public Shared Function NormatividadRige() As String
        Return My.Resources.Idioma.NormatividadRige
    End Function

    Private Sub ReporteFichaTecnicaAplicacion_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only the study parameter is read; CInt throws if it is blank or non-numeric.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' The stage-one service returns the application described for this study as a typed
        ' DsAplicacion, and only its first table is used.
        Dim ds As DsAplicacion = servicio.ConsultarAplicacion(CInt(IdEstudio))

        ' The first table is copied into a new "Table" so that its name matches DataMember; every
        ' returned row is bound, and with no rows the report has nothing to show in its detail
        ' section.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
