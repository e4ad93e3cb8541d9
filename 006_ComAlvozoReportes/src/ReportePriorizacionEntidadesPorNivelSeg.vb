' Charts the percentage obtained by each company from the security-level history for one company,
' sector and fiscal year, and lists the same rows in the report body. Each of the three properties
' writes its value into the report parameter of the same name and keeps a copy in a field. Both
' data-source handlers read those properties and call the planning service with the same
' arguments, so the chart and the table show the same rows. The shared functions return localized
' labels and look up header values by id. MostrarReporte lets a caller check that rows exist
' before showing the report.
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ReportePriorizacionEntidadesPorNivelSeg : Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    Dim _annoFiscal As Integer
    Property AnnoFiscal() As Integer
        Get
            Return Me._annoFiscal
        End Get
        Set(ByVal Value As Integer)
            ' The report parameter is written before the field, so the parameter and the property
            ' always hold the same value once the setter returns.
            InicializarAnnoFiscal(Value)
            Me._annoFiscal = Value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Dim _idEmpresa As Integer
    Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            InicializarEmpresa(Value)
            Me._idEmpresa = Value
        End Set
    End Property


    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Loads the company by id and returns the name from its first row; an id with no matching row
    ''' makes the TblEmpresa(0) lookup fail. With no declared return type, the result is an Object.
    ''' </summary>
    Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim datos As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return datos.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' This function and the other parameterless shared functions each return one localized string
    ''' from the Idioma resources.
    ''' </summary>
    Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Dim _idSector As Integer

    Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal Value As Integer)
            InicializarSector(Value)
            Me._idSector = Value
        End Set
    End Property

    Protected Sub InicializarSector(ByVal IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub

    ''' <summary>
    ''' Works like NombreEmpresaActual but for the economic sector; it overloads the parameterless
    ''' NombreSector, which returns only the label text.
    ''' </summary>
    Shared Function NombreSector(ByVal IdSector As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim datos As DsSectorEconomico = servicio.CargarSectorEconomico(IdSector)
        Return datos.TblSectorEconomico(0).nombreSector
    End Function

    ''' <summary>
    ''' Reads the fiscal year row through the data-access object and joins its FechaInicio and
    ''' FechaFin values with a hyphen. Each value is turned into text in its default string form. A
    ''' year with no row fails at Rows(0).
    ''' </summary>
    Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As audDaoPlanAnualAuditoria = New audDaoPlanAnualAuditoria()
        Dim datos As System.Data.DataSet = dao.ConsultarAnnoFiscal(AnnoFiscal)
        Return datos.Tables(0).Rows(0).Item("FechaInicio") & "-" & datos.Tables(0).Rows(0).Item("FechaFin")
    End Function

    Shared Function NombreSector() As String
        Return My.Resources.Idioma.Sector
    End Function

    Shared Function ReportePrioNivelesSeguridad() As String
        Return My.Resources.Idioma.ReportePrioNivelesSeguridad
    End Function

    Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresa
    End Function

    Shared Function PMP() As String
        Return My.Resources.Idioma.PMP
    End Function

    Shared Function PO() As String
        Return My.Resources.Idioma.PO
    End Function

    Shared Function PorcentajeO() As String
        Return My.Resources.Idioma.PorcentajeO
    End Function

    Shared Function NivelSeguridad() As String
        Return My.Resources.Idioma.NivelSeguridadReq
    End Function

    Shared Function Ranking() As String
        Return My.Resources.Idioma.Ranking
    End Function

    ''' <summary>
    ''' Builds the bar chart from scratch on each request: one bar per history row, whose height is
    ''' porcentajeObtenido and whose axis label is idEmpresa.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        'Legend
        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.Legend.Visible = False


        Dim series As New Telerik.Reporting.Charting.ChartSeries()
        ' Clearing the series and the X-axis items first means a repeated request starts from an
        ' empty chart instead of adding to the bars and labels already there.
        chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        series.Name = ""
        series.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        'Apariencia de la serie
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue
        series.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        series.Appearance.TextAppearance.TextProperties.Color = Color.Black
        series.Appearance.LabelAppearance.LabelLocation = CType(0, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)


        Dim contador As Integer

        'Obtener los datos para el reporte
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' Same service call and arguments as the report's own data handler, so the bars match the
        ' rows listed in the table.
        Dim datos As DsHistoricoNivelSeguridad = servicio.ReporteResultadosPriorizacionNivelSeguridadRequerido(IdEmpresa, IdSector, AnnoFiscal)

        'Agregar los items obtenidos a la serie
        For Each historicoNivelSeguridad As DsHistoricoNivelSeguridad.TblHistoricoNivelSeguridadRow In datos.TblHistoricoNivelSeguridad
            series.AddItem(Convert.ToDouble(historicoNivelSeguridad.porcentajeObtenido))
            Chart1.PlotArea.XAxis.AddItem(CStr(historicoNivelSeguridad.idEmpresa))
        Next

        ' contador indexes both palettes below, so each bar gets a matched pair of main and second
        ' fill colours.
        contador = 0
        Dim defaultColors = New Color() {
            Color.DarkCyan,
            Color.Blue,
            Color.Purple,
            Color.DarkRed,
            Color.Khaki,
            Color.DodgerBlue,
            Color.DarkMagenta,
            Color.MediumVioletRed,
            Color.SeaGreen
        }

        Dim secondColors = New Color() {
            Color.MediumAquamarine,
            Color.LightBlue,
            Color.MediumPurple,
            Color.Red,
            Color.FloralWhite,
            Color.DeepSkyBlue,
            Color.Orchid,
            Color.MediumOrchid,
            Color.LightSeaGreen
        }


        'Colores diferente para cada Item
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In series.Items

            ' The palettes hold nine colours, indices 0 to 8. Bars 1 to 9 use indices 0 to 8 and
            ' leave contador at 9. Bar 10 resets it to 0 and gets DarkCyan with MediumAquamarine
            ' again, and bar 11 uses index 1.
            If (contador > 8) Then
                contador = 0
            End If
            item.Appearance.FillStyle.MainColor = defaultColors(contador)
            item.Appearance.FillStyle.SecondColor = secondColors(contador)
            contador = contador + 1
        Next

        'Barras que se salen del grafico
        chart1.PlotArea.XAxis.AutoScale = False

        'Primer eje(x)

        chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = CType(0, Telerik.Reporting.Charting.Styles.AlignedPositions)
        ' Turning off automatic placement makes the fixed Y offset of 5 apply to the X-axis
        ' labels, which stay unrotated at angle 0.
        chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        chart1.PlotArea.XAxis.AutoScale = False

        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        chart1.PlotArea.XAxis.Appearance.textAppearance.TextProperties.Color = Color.Black

        'Serie
        chart1.Series.Add(series)

    End Sub

    ''' <summary>
    ''' Fetches the rows again and gives them to the processing report passed as sender, not to this
    ''' report definition.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim datos As DsHistoricoNivelSeguridad = servicio.ReporteResultadosPriorizacionNivelSeguridadRequerido(IdEmpresa, IdSector, AnnoFiscal)
        Dim processingReport = (DirectCast(sender, Telerik.Reporting.Processing.Report))

        Dim dt As DataTable
        ' Merge copies the schema and rows of TblHistoricoNivelSeguridad into a new, empty table
        ' named "Table".
        dt = New DataTable("Table")
        dt.Merge(datos.TblHistoricoNivelSeguridad)
        ' DataMember must match the name given to the DataTable above, or the report would not
        ' find its rows.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    ''' <summary>
    ''' Returns True when the service gives at least one history row for these arguments and False
    ''' when it gives none. The result is a boxed Boolean because no return type is declared.
    ''' </summary>
    Shared Function MostrarReporte(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim datos As DsHistoricoNivelSeguridad = servicio.ReporteResultadosPriorizacionNivelSeguridadRequerido(idEmpresa, idSector, annoFiscal)

        If (datos.TblHistoricoNivelSeguridad.Count > 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function

    Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Builds the licence line from the localized Licencia label, a space and nombreEmpresa from
    ''' the first row of the acquired-licence data. An empty result table fails at Rows(0).
    ''' </summary>
    Shared Function Licencia() As String

        Dim servicio As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoGrupo As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        DaoGrupo = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim datos As DataSet
        datos = DaoGrupo.LicenciaAdquirida

        Return My.Resources.Idioma.Licencia & " " & datos.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
