Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Amenazas de una categoría de riesgo y un nivel de riesgo inherente en cada rango de pérdida.
''' </summary>
Partial Public Class ReportePerfileriesgoInherentePorCategoriaRiesgoNivel3
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing DataSource here is what makes the engine call NeedDataSource, which loads the rows.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' IdEmpresa is written to its parameter, but the handler reads only study, category and level.
    ''' </summary>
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

    Private _idCategoriaRiesgo As Integer
    ''' <summary>
    ''' Category and level, with the study, are the three keys used to filter this third level.
    ''' </summary>
    Public Property IdCategoriaRiesgo() As Integer
        Get
            Return _idCategoriaRiesgo
        End Get
        Set(ByVal value As Integer)
            InicializarCategoriaRiesgo(value)
            _idCategoriaRiesgo = value
        End Set
    End Property

    Protected Sub InicializarCategoriaRiesgo(ByVal IdCategoriaRiesgo As Integer)
        Me.ReportParameters("IdCategoriaRiesgo").Value = IdCategoriaRiesgo
    End Sub

    Private _idNivel As Integer
    ''' <summary>
    ''' The setter pushes the level into the IdNivel parameter; the handler reads it back as text.
    ''' </summary>
    Public Property IdNivel() As Integer
        Get
            Return _idNivel
        End Get
        Set(ByVal value As Integer)
            InicializarNivel(value)
            _idNivel = value
        End Set
    End Property

    Protected Sub InicializarNivel(ByVal IdNivel As Integer)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub

    ''' <summary>
    ''' Shared caption getters, each returning one Idioma resource string.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReportePerfilRiesgosInherentePorCategoriaRiesgoNivel3
    End Function

    Public Shared Function RangoPerdida() As String
        Return My.Resources.Idioma.RangoPerdida
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    ''' <summary>
    ''' Loads how threats spread over loss ranges for one study, risk category and inherent risk
    ''' level. It then binds the first table to the processing instance.
    ''' </summary>
    Private Sub ReportePerfileriesgoInherentePorCategoriaRiesgoNivel3_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdCategoriaRiesgo As String = processingReport.Parameters("IdCategoriaRiesgo").ToString()
        ' All three ids are turned into strings and converted back with CInt, so any null or
        ' non-numeric parameter throws before the service call.
        Dim IdNivel As String = processingReport.Parameters("IdNivel").ToString()

        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Arguments go as study, category, level. The area variant of this report calls a
        ' differently named service method with the same shape.
        Dim ds As DsRangoPerdidaEstudio = servicio.ConsultarDistribucionAmenazasEnRangosDePerdida(CInt(IdEstudio), CInt(IdCategoriaRiesgo), CInt(IdNivel))

        ' The merged copy named Table matches the DataMember set next; an empty result binds a
        ' table with no rows.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
