' Builds a Telerik matrix report for one study, where the columns after the first four in the
' query result become report columns at run time. The IdEmpresa and IdEstudio properties copy
' their values into report parameters of the same name. When the report needs data, the
' NeedDataSource handler loads the matrix for IdEstudio and removes any columns it generated
' before. It then lays out one header, detail and footer text box for each extra column and binds
' the processing report to a copy of the result. The shared functions return localized labels or
' look up company, study and license names through the service locator.
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl

Partial Public Class MatrizDinamica
    Inherits Telerik.Reporting.Report
    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    ''' <summary>
    ''' Clearing DataSource leaves the report with no data bound, which makes Telerik raise
    ''' NeedDataSource at render time. The default company is written to the field only, so the
    ''' IdEmpresa report parameter is not set here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.DataSource = Nothing
        _idEmpresa = 2
    End Sub

    ''' <summary>
    ''' The setter writes the report parameter before the field, so both hold the same value once it
    ''' returns.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub
    ''' <summary>
    ''' Like IdEmpresa, this keeps the IdEstudio report parameter and the field in step. The
    ''' NeedDataSource handler reads this property to pick which study to load.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio

    End Sub

    ''' <summary>
    ''' The return type is not declared, so the result is Object. Only row 0 of TblEmpresa is read,
    ''' and an empty result raises an error rather than returning Nothing.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' The label functions from here on read My.Resources.Idioma on each call, so the text follows
    ''' the current UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Loads the study through the stage-one risk service and returns the name from the first row.
    ''' If no row comes back, reading row 0 fails.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(IdEstudio)

        Return ds.TblEstudio(0).nombreEstudio
    End Function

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

    ''' <summary>
    ''' Holds every text box the handler generated, so the next NeedDataSource can remove them from
    ''' their sections before it rebuilds. Without this list, a second render would stack duplicate
    ''' columns.
    ''' </summary>
    Private _columnasArea As New System.Collections.Generic.List(Of Telerik.Reporting.ReportItemBase)

    Private Sub GraficaEvaluacionAreaMotivo_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        Dim reportService As New audDaoInformeAuditoria
        Dim ds As DataSet = reportService.MatrizAreaSitioMotivo(Me.IdEstudio, "")
        Dim dtInforme As DataTable
        Dim contador As Integer = 0
        ' A new detached row is built from the table, so an empty result still gives the schema.
        ' Only this row's table schema is used.
        Dim dtRow As DataRow = ds.Tables(0).NewRow()
        Dim processingReport As Telerik.Reporting.Processing.Report
        Dim txtArea As Telerik.Reporting.TextBox
        Dim txtNombreArea As Telerik.Reporting.TextBox
        Dim txtResultado As Telerik.Reporting.TextBox

        ' Remove is called on all three sections for each item. Only the section that holds the
        ' item changes.
        For Each columnaPrevia As Telerik.Reporting.ReportItemBase In _columnasArea
            ReportHeaderSection1.Items.Remove(columnaPrevia)
            DetailSection1.Items.Remove(columnaPrevia)
            PageFooterSection1.Items.Remove(columnaPrevia)
        Next
        _columnasArea.Clear()
        ' Columns at ordinals 0 to 3 get no generated boxes. Each later column adds three boxes,
        ' one each to the header, detail and footer, all at the same x position.
        For Each dc As DataColumn In dtRow.Table.Columns
            If dc.Ordinal >= 4 Then
                txtNombreArea = New Telerik.Reporting.TextBox
                ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreArea})
                _columnasArea.Add(txtNombreArea)
                ' The left edge is 10.5076 + 2.2327 × contador + 0.5 cm. For example, contador 0
                ' gives 11.0076 cm and contador 1 gives 13.2403 cm. The step equals the box width,
                ' so the columns sit side by side with no gap.
                txtNombreArea.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.507607078552248 + 2.232703685760498 * contador + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.309523820877075, Telerik.Reporting.Drawing.UnitType.Cm))
                txtNombreArea.Name = "txtNombreArea" & contador
                txtNombreArea.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.232703685760498, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
                txtNombreArea.Value = dc.ColumnName
                txtNombreArea.Style.Font.Bold = True
                txtNombreArea.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
                txtArea = New Telerik.Reporting.TextBox
                DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtArea})
                _columnasArea.Add(txtArea)
                txtArea.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.507607078552248 + 2.232703685760498 * contador + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, Telerik.Reporting.Drawing.UnitType.Cm))
                txtArea.Name = "txtArea" & contador
                txtArea.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.232703685760498, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
                ' The column name is placed in brackets in the field expression, so the header text and
                ' the bound field always come from the same name.
                txtArea.Value = "=Fields.[" & dc.ColumnName & "]"
                txtArea.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
                txtResultado = New Telerik.Reporting.TextBox
                PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtResultado})
                _columnasArea.Add(txtResultado)
                txtResultado.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.507607078552248 + 2.232703685760498 * contador + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.00010011057747760788, Telerik.Reporting.Drawing.UnitType.Cm))
                txtResultado.Name = "txtResumen" & contador
                txtResultado.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.232703685760498, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
                ' CInt turns each field value into an integer before it is summed.
                txtResultado.Value = "=Sum(CInt(Fields.[" & dc.ColumnName & "]))"
                txtResultado.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
                ' contador counts only the generated columns, not the column ordinal, so it keeps
                ' both the x offset and the name suffix starting at 0.
                contador = contador + 1
            End If
        Next

        ' The data is bound to the processing instance passed as sender, not to the report
        ' definition, so the definition keeps DataSource empty for the next render.
        processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The table is named "Table" so it matches the DataMember set below. Merge copies the
        ' schema and rows from the result.
        dtInforme = New DataTable("Table")
        dtInforme.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtInforme
    End Sub

    ''' <summary>
    ''' Joins the localized license label, a space and the nombreEmpresa value from the first row
    ''' that LicenciaAdquirida returns.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim servicioDao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet = servicioDao.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")

    End Function

End Class
