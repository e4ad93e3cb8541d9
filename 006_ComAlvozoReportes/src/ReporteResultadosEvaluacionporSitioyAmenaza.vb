Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Resumen de los resultados de las pruebas de cumplimiento de cada amenaza en cada sitio con lista de chequeo terminada.
''' </summary>
Partial Public Class ReporteResultadosEvaluacionporSitioyAmenaza
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent must run before any setter, since every setter indexes ReportParameters
    ''' by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' DataSource stays empty so that NeedDataSource assembles the site-by-threat rows on each
        ' render.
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
            ' The setter writes the report parameter first; the handler reads the parameter, not
            ' this field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The stage stays a String and reaches both DAO calls unparsed.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            ' NivelInforme is stored in its report parameter in the same way as the other
            ' properties.
            InicializarNivelInforme(value)
            _nivelInforme = value
        End Set
    End Property

    Protected Sub InicializarNivelInforme(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub

    Public Shared Function Resultados() As String
        Return My.Resources.Idioma.ResultadosPruebas
    End Function

    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.Sitio
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function

    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMPcontrolesVerificados
    End Function

    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.CumplimientoPorcent
    End Function

    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function

    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function

    Private Sub ReporteResultadosEvaluacionporSitioyAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only the study and the stage are read; the study is parsed with CInt when each DAO is
        ' called.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString()

        Dim daoSitio As New DaoSitio
        ' The sites come from a query of selected sites whose checklist is in the finished state.
        ' Their first table drives the loop below.
        Dim sitios As DataSet = daoSitio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(CInt(IdEstudio), IdEtapa, "", "")
        Dim dao As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza

        ' Las amenazas de cada sitio, con el nombre del sitio en cada fila.
        Dim ds As New DataSet
        ' The result table starts with no columns. The first Merge gives it the schema of the
        ' threat table, including the added site-name column.
        Dim resultados As New DataTable("Table")
        ds.Tables.Add(resultados)
        For Each sitio As DataRow In sitios.Tables(0).Rows
            ' One DAO call per site. Each site's idSitioSeleccionado is converted with CInt, which
            ' throws if the value is not numeric.
            Dim amenazas As DataTable = dao.AmenazasporSitio(CInt(IdEstudio), CInt(sitio("idSitioSeleccionado")), IdEtapa).Tables(0)
            ' The column is added only if the DAO result lacks it. DataTable column lookup by name
            ' ignores case, so an existing column with different casing also counts.
            If Not amenazas.Columns.Contains("nombresitio") Then
                amenazas.Columns.Add("nombresitio", GetType(String))
            End If
            For Each amenaza As DataRow In amenazas.Rows
                ' Every threat row of this site gets the site's name, so rows from different sites
                ' stay distinguishable after merging.
                amenaza("nombresitio") = sitio("nombresitio")
            Next
            ' The rows of each site are appended in turn. With no finished sites, the table stays
            ' empty, without columns.
            resultados.Merge(amenazas)
        Next

        Dim tabla As New DataTable("Table")
        ' The accumulated table is copied into a new one named Table, which is the DataMember the
        ' report binds.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
