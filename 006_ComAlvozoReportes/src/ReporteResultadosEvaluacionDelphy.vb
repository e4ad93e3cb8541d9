Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Modelo

''' <summary>
''' Valores de la comparación por pares de las categorías de riesgo del estudio en la evaluación Delphy.
''' </summary>
Partial Public Class ReporteResultadosEvaluacionDelphy
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent must run first so the IdEmpresa and IdEstudio parameters exist for the
    ''' setters.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' DataSource is cleared so that NeedDataSource builds the comparison rows for each render.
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

    Public Shared Function Titulo() As String
        ' This returns the same resource title as ReporteRangosEvaluacionDelphy.
        Return My.Resources.Idioma.ReporteCategoriasRiesgo
    End Function

    Public Shared Function CategoriaRiesgo() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    Public Shared Function Categoria() As String
        Return My.Resources.Idioma.Categoria
    End Function

    Public Shared Function Valor() As String
        Return My.Resources.Idioma.Valor
    End Function

    ''' <summary>
    ''' Finds a category name by id with a DataTable.Select filter, for example "idEstudioCategoria
    ''' = 7". It returns the description of the first matching row, or an empty string when no row
    ''' matches.
    ''' </summary>
    Private Shared Function NombreCategoria(ByVal categorias As DsEstudioCategoria, ByVal idEstudioCategoria As Integer) As String
        ' The id is an Integer, so the filter always holds a numeric literal. Each call scans the
        ' category table once per comparison row.
        For Each categoria As DsEstudioCategoria.TblEstudioCategoriaRow In categorias.TblEstudioCategoria.Select("idEstudioCategoria = " & idEstudioCategoria)
            Return categoria.descripcionCategoria
        Next
        Return ""
    End Function

    Private Sub ReporteResultadosEvaluacionDelphy_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Both typed datasets are loaded for the same study. Each comparison row refers to
        ' categories by id only, so the categories supply the names.
        Dim delphy As DsDelphy = servicioDos.ConsultarDelphy(CInt(IdEstudio))
        Dim categorias As DsEstudioCategoria = servicioDos.ConsultarCategoriasPorEstudio(CInt(IdEstudio))

        Dim ds As New DataSet
        ' The output table is built by hand; its four column names become the report's fields.
        Dim resultados As DataTable = ds.Tables.Add("Table")
        resultados.Columns.Add("categoria", GetType(String))
        resultados.Columns.Add("categoriaComparada", GetType(String))
        resultados.Columns.Add("valorHorizontal", GetType(Integer))
        resultados.Columns.Add("valorVertical", GetType(Integer))
        For Each fila As DsDelphy.TblDelphyRow In delphy.TblDelphy
            ' One output row per comparison. For example, the row (3, 5, 2, 1) becomes (name of 3,
            ' name of 5, 2, 1); an unknown id yields an empty name.
            resultados.Rows.Add(NombreCategoria(categorias, fila.idEstudioCategoria), NombreCategoria(categorias, fila.estIdEstudioCategoria), fila.valorHorizontal, fila.valorVertical)
        Next

        Dim tabla As New DataTable("Table")
        ' The built table is copied into a new one named Table to match the DataMember.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
