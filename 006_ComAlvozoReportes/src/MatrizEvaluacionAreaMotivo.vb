' Telerik report that lays out a matrix of counts by motive and area for one study. Setting
' IdEmpresa or IdEstudio also writes the report parameter of the same name. When the report needs
' data, it loads the study's dataset and builds one header, detail and footer text box for each
' result column after the fourth. It then binds a copy of the first table to the instance being
' rendered. The shared functions supply the company name and localized labels to the report's
' expressions.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class MatrizEvaluacionAreaMotivo
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource, where the data is loaded.
        Me.DataSource = Nothing
    End Sub

#Region "Parameters"

    Private _idEmpresa As Integer = 5

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report must define a parameter named IdEmpresa, or this indexer lookup fails.
            ' The parameter is written before the backing field.
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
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
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    
    ''' <summary>
    ''' No return type is declared, so the result is Object. It reads the first company row and
    ''' raises an error if the load returns no rows.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datos As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return datos.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' These return strings from the localized resources, so report expressions can show labels in
    ''' the current language.
    ''' </summary>
    Public Shared Function ResumenPorArea() As String
        Return My.Resources.Idioma.ReporteResumenConfiabilidadPorAreaMotivo
    End Function

    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.Motivo
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function
    Public Shared Function Cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function

#End Region

    Private Sub GraficaEvaluacionAreaMotivo_NeedDataSource(sender As Object, e As EventArgs) Handles MyBase.NeedDataSource

        Dim datos As New audDaoInformeAuditoria()
        Dim ds As DataSet = datos.MatrizAreaSitioMotivo(Me.IdEstudio, "")
        ' The result may hold no rows. Only the column list of the result table is read here.
        Dim Index As Integer = 0
        For Each columnaDatos As DataColumn In ds.Tables(0).Columns
            ' The first four columns are skipped. Each later column becomes one dynamic report
            ' column, and Index counts only those columns.
            If columnaDatos.Ordinal >= 4 Then
                Dim txtColumna As New TextBox
                ReportHeaderSection1.Items.AddRange(New ReportItemBase() {txtColumna})
                ' The left edge is 11.0076 cm plus 2.2327 cm per column, so Index 0 starts at
                ' 11.0076 cm and Index 1 at 13.2403 cm. Each box is 2.2327 cm wide, so
                ' neighbouring columns touch with no gap.
                txtColumna.Location = New PointU(New Unit(10.507607078552248 + 2.232703685760498 * Index + 0.5, UnitType.Cm), New Unit(1.100000023841858, UnitType.Cm))
                txtColumna.Name = "txtNombreArea" & Index
                txtColumna.Size = New SizeU(New Unit(2.232703685760498, UnitType.Cm), New Unit(0.5999998450279236, UnitType.Cm))
                txtColumna.Value = columnaDatos.ColumnName
                txtColumna.Style.Font.Bold = True
                txtColumna.Style.TextAlign = HorizontalAlign.Center

                Dim txtDato As New TextBox
                DetailSection1.Items.AddRange(New ReportItemBase() {txtDato})
                txtDato.Location = New PointU(New Unit(10.507607078552248 + 2.232703685760498 * Index + 0.5, UnitType.Cm), New Unit(0.0531102754175663, UnitType.Cm))
                txtDato.Name = "txtArea" & Index
                txtDato.Size = New SizeU(New Unit(2.232703685760498, UnitType.Cm), New Unit(0.5999998450279236, UnitType.Cm))
                ' The brackets let the field expression name a column even if its name contains
                ' spaces.
                txtDato.Value = "=Fields.[" & columnaDatos.ColumnName & "]"
                txtDato.Style.TextAlign = HorizontalAlign.Right

                Dim txtTotal As New TextBox
                PageFooterSection1.Items.AddRange(New ReportItemBase() {txtTotal})
                txtTotal.Location = New PointU(New Unit(10.507607078552248 + 2.232703685760498 * Index + 0.5, UnitType.Cm), New Unit(0.00010011057747760788, UnitType.Cm))
                txtTotal.Name = "txtResumen" & Index
                txtTotal.Size = New SizeU(New Unit(2.232703685760498, UnitType.Cm), New Unit(0.5999998450279236, UnitType.Cm))
                ' The footer total converts each value with CInt before summing.
                txtTotal.Value = "=Sum(CInt(Fields.[" & columnaDatos.ColumnName & "]))"
                txtTotal.Style.TextAlign = HorizontalAlign.Right

                Index += 1
            End If
        Next

        ' The data must be bound to the processing instance passed as sender, since the
        ' definition's DataSource stays Nothing. Merge copies the rows into a table named to match
        ' DataMember.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dt As New DataTable("Table")
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt


    End Sub

End Class
