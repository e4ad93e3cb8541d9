Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Exposición a riesgos de las entidades vigiladas de un sector en una categoría de riesgo, en orden de prioridad.
''' </summary>
Partial Public Class ReporteResultadosExpoARiesgosCategoriaPerfildosExternas
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clearing the data source after InitializeComponent makes Telerik raise NeedDataSource, where
    ''' the rows are loaded, filtered and re-ranked.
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

    Private _idSector As Integer
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            InicializarSector(value)
            _idSector = value
        End Set
    End Property

    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub

    Private _idCategoriaRiesgo As Integer
    ''' <summary>
    ''' The category reaches only the priority query. The sector goes both to that query and to the
    ''' list of the sector's entities used to filter its rows.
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

    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    ''' <summary>
    ''' The title, Ranking, NombreEmpresa and Total captions come from the Idioma resources.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteExpoRiesgosCategoriaPerfildosExternas
    End Function

    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Ranking
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresa
    End Function

    Public Shared Function Total() As String
        Return My.Resources.Idioma.Total
    End Function

    Private Sub ReporteResultadosExpoARiesgosCategoriaPerfildosExternas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim IdSector As String = processingReport.Parameters("IdSector").ToString()
        Dim IdCategoriaRiesgo As String = processingReport.Parameters("IdCategoriaRiesgo").ToString()
        Dim AnnoFiscal As String = processingReport.Parameters("AnnoFiscal").ToString()

        Dim dao As New audDaoHistoricoExpoARiesgosFactor
        ' The priority query takes category, company, sector and fiscal year. The steps below read
        ' idEmpresaAuditada and total from its first table and write ranking and ponderacion back,
        ' so those columns must exist there.
        Dim ds As DataSet = dao.ConsultarPriorizacionporCategoriaExternas(CInt(IdCategoriaRiesgo), CInt(IdEmpresa), CInt(IdSector), CInt(AnnoFiscal))

        ' The query weighs the impacts of every entity of the auditor, whatever its sector, and gives
        ' a weighting of 0: the rows are the sector's entities of the plan (the matrix's rows), ranked
        ' again, each weighted by its share of their total in the category.
        Dim delSector As DsEmpresa = New audDaoTrabajoCandidatoAud().ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(CInt(IdSector), CInt(IdEmpresa), CInt(AnnoFiscal))
        ' Clone copies only the columns, so the new table starts empty and receives just the kept
        ' rows. Renaming it to Table matches the DataMember.
        Dim tabla As DataTable = ds.Tables(0).Clone()
        tabla.TableName = "Table"
        ' A row is kept only when its idEmpresaAuditada appears as idEmpresa in the sector list.
        ' Kept rows stay in the query's order, and each row runs one Select over that list.
        For Each fila As DataRow In ds.Tables(0).Rows
            If delSector.TblEmpresa.Select("idEmpresa = " & CInt(fila("idEmpresaAuditada"))).Length > 0 Then tabla.ImportRow(fila)
        Next
        ' The sum covers only the kept rows. When no row is kept, the loop below never runs, so
        ' the empty sum is never converted.
        Dim suma As Object = tabla.Compute("sum(total)", "")
        ' Ranking is the row's position in the filtered table, counting from 1. Totals of 30, 50
        ' and 20 sum to 100 and give weightings of 30, 50 and 20. Totals of 1 and 2 give 33.33 and
        ' 66.67, because Math.Round on a Decimal keeps two places with midpoint-to-even. A zero
        ' sum leaves ponderacion as the query returned it.
        For i As Integer = 0 To tabla.Rows.Count - 1
            tabla.Rows(i)("ranking") = i + 1
            If CDec(suma) <> 0 Then tabla.Rows(i)("ponderacion") = Math.Round(CDec(tabla.Rows(i)("total")) * 100 / CDec(suma), 2)
        Next
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
