Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Amenazas con su riesgo inherente de una categoría de riesgo (vista 1), un área organizacional (vista 2) o un escenario (vista 3) del estudio.
''' </summary>
Partial Public Class ReporteRiesgoInherentePorCategoriaRiesgo
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing the data source after InitializeComponent makes Telerik raise NeedDataSource, where
    ''' the query for the chosen view runs.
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
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEstudioRelacionado As Integer
    ''' <summary>
    ''' IdEstudioRelacionado is the study id that the query uses. Like the other setters, its setter
    ''' only writes the report parameter and the backing field.
    ''' </summary>
    Public Property IdEstudioRelacionado() As Integer
        Get
            Return _idEstudioRelacionado
        End Get
        Set(ByVal value As Integer)
            InicializarEstudioRelacionado(value)
            _idEstudioRelacionado = value
        End Set
    End Property

    Protected Sub InicializarEstudioRelacionado(ByVal IdEstudioRelacionado As Integer)
        Me.ReportParameters("IdEstudioRelacionado").Value = IdEstudioRelacionado
    End Sub

    Private _vistaReporte As Integer
    ''' <summary>
    ''' VistaReporte chooses which grouping the handler queries: 1 by risk category, 2 by
    ''' organizational area, and any other value by scenario.
    ''' </summary>
    Public Property VistaReporte() As Integer
        Get
            Return _vistaReporte
        End Get
        Set(ByVal value As Integer)
            InicializarVistaReporte(value)
            _vistaReporte = value
        End Set
    End Property

    Protected Sub InicializarVistaReporte(ByVal VistaReporte As Integer)
        Me.ReportParameters("VistaReporte").Value = VistaReporte
    End Sub

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteRiesgosInherentePorCategoriaRiesgo
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Private Sub ReporteRiesgoInherentePorCategoriaRiesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The query depends only on the related study and the view. Both are read as text from the
        ' processing instance of this run.
        Dim IdEstudioRelacionado As String = processingReport.Parameters("IdEstudioRelacionado").ToString()
        Dim VistaReporte As String = processingReport.Parameters("VistaReporte").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim ds As DsEstudioAmenaza
        ' The view is compared as text. A value of 1 gives the category query and 2 the
        ' organizational-area query, while 3, 0 or anything else falls through to the scenario
        ' query. Each call gets the related study id, which CInt converts and throws on if
        ' non-numeric, with False as the second argument.
        If VistaReporte = "1" Then
            ds = servicioDos.ConsultarAmenazasPorCategoria(CInt(IdEstudioRelacionado), False)
        ElseIf VistaReporte = "2" Then
            ds = servicioDos.ConsultarAmenazasPorAreaOrganizacional(CInt(IdEstudioRelacionado), False)
        Else
            ds = servicioDos.ConsultarAmenazasPorEscenario(CInt(IdEstudioRelacionado), False)
        End If

        ' Whichever query ran, its first table is merged into a new table named Table, copying
        ' schema and rows so they match the DataMember below.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
