Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Amenazas relacionadas con cada categoría de riesgo de la empresa.
''' </summary>
Partial Public Class ReporteRiesgoAmenaza
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing the data source after InitializeComponent makes Telerik raise NeedDataSource, where
    ''' the category–threat table is built.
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteRiesgoAmenaza
    End Function

    Public Shared Function CategoriaRiesgo() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Private Sub ReporteRiesgoAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        ' The company's categories and threats are fetched once each. The category–threat links
        ' are fetched once per category inside the loop below.
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim categorias As DsCategoriaRiesgo = servicio.ConsultarCategorias(CInt(IdEmpresa))
        Dim amenazas As DsAmenaza = servicio.ConsultarAmenazas(CInt(IdEmpresa))

        ' The result table has just the two description columns, with one row per category–threat
        ' link.
        Dim ds As New DataSet
        Dim relacion As DataTable = ds.Tables.Add("Table")
        relacion.Columns.Add("descripcionCategoria", GetType(String))
        relacion.Columns.Add("descripcionAmenaza", GetType(String))
        For Each categoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow In categorias.TblCategoriaRiesgo
            For Each fila As DsRiesgoAmenaza.TblRiesgoAmenazaRow In servicio.ConsultarRelacionCategoriaAmenaza(categoria.idCategoriaRiesgo).TblRiesgoAmenaza
                ' A link carries only the threat id, so the description is looked up among the
                ' threats fetched above. A link whose id is absent there adds no row, and neither
                ' does a category with no links.
                For Each amenaza As DsAmenaza.TblAmenazaRow In amenazas.TblAmenaza.Select("idAmenaza = " & fila.idAmenaza)
                    relacion.Rows.Add(categoria.descripcionCategoria, amenaza.descripcionAmenaza)
                Next
            Next
        Next

        ' Merging copies the built rows into a new table named Table, in category order and then
        ' link order, to match the DataMember.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
