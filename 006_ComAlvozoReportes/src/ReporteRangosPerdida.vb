Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Rangos de pérdida de la empresa para un tipo de impacto.
''' </summary>
Partial Public Class ReporteRangosPerdida
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Creates the layout and the IdEmpresa and idTipoImpacto parameters; the setters depend on
    ''' both names existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' DataSource stays empty so that NeedDataSource supplies the rows at render time.
        Me.DataSource = Nothing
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

    Private _idTipoImpacto As Integer
    ''' <summary>
    ''' The property and its parameter are both spelled idTipoImpacto, unlike the capitalised names
    ''' of the other parameters. The setter and the handler must use that exact key.
    ''' </summary>
    Public Property idTipoImpacto() As Integer
        Get
            Return _idTipoImpacto
        End Get
        Set(ByVal value As Integer)
            ' The parameter is updated before the field, so a failed parameter lookup leaves the
            ' field unchanged.
            InicializarTipoImpacto(value)
            _idTipoImpacto = value
        End Set
    End Property

    Protected Sub InicializarTipoImpacto(ByVal idTipoImpacto As Integer)
        Me.ReportParameters("idTipoImpacto").Value = idTipoImpacto
    End Sub

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteRangosPerdida
    End Function

    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.Impacto
    End Function

    Public Shared Function ValorInicial() As String
        Return My.Resources.Idioma.ValorInicial
    End Function

    Public Shared Function ValorFinal() As String
        Return My.Resources.Idioma.ValorFinal
    End Function

    Public Shared Function PuntoMedio() As String
        Return My.Resources.Idioma.PuntoMedio
    End Function

    Private Sub ReporteRangosPerdida_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Both the company and the impact type are read as text and parsed with CInt. Either one
        ' being non-numeric makes the call below throw before any query runs.
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim idTipoImpacto As String = processingReport.Parameters("idTipoImpacto").ToString()

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' The configuration service returns a plain DataSet; only its first table reaches the
        ' report.
        Dim ds As DataSet = servicio.ConsultarRangos(CInt(IdEmpresa), CInt(idTipoImpacto))

        Dim tabla As New DataTable("Table")
        ' Merge into a fresh table named Table gives the report a standalone copy, detached from
        ' the service's DataSet.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
