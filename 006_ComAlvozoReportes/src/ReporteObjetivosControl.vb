Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Catálogo de objetivos de control de la empresa.
''' </summary>
Partial Public Class ReporteObjetivosControl
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is left empty on purpose. NeedDataSource below is raised only when the report has
    ''' no data source, and it loads the rows at render time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' Setting this writes the IdEmpresa report parameter, which the NeedDataSource handler reads
    ''' back.
    ''' </summary>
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteObjetivosControl
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Objetivo() As String
        Return My.Resources.Idioma.Objetivo
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    ''' <summary>
    ''' The sender is the processing instance, so the table is bound to that run rather than to this
    ''' definition. The company id makes a round trip through ToString and CInt, so a null or
    ''' non-numeric parameter throws.
    ''' </summary>
    Private Sub ReporteObjetivosControl_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsObjetivoControl = servicio.ConsultarObjetivosControlPorEmpresa(CInt(IdEmpresa))

        ' Copying into a new table named Table makes the DataMember below match whatever the typed
        ' dataset calls its first table.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
