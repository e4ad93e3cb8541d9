' Builds a Telerik subreport of recommendation-status statistics for one study, with a data table
' and a pie chart. Setting IdEstudio or TipoSeguimiento writes the value into the report parameter
' of the same name. Both NeedDataSource handlers read those parameters back from the processing
' instance, call audDaoEjecucionSeguimiento with the fixed follow-up code "RI", and bind the
' results. The report and the chart each get their own dataset from a separate DAO method. The
' shared functions return localized resource strings, and Licencia adds the licensed company name
' from the database.
Imports System.Drawing
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports Telerik.Reporting.Charting
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio

Partial Public Class SubReporteEstadisticasEstadoRecomendaciones
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
    'Constructor
    'Parametros de entrada de la interfaz del reporte
    Private _idEstudio As Integer
    ''' <summary>
    ''' The setter pushes the value into ReportParameters before storing the field, so the
    ''' parameter, not the private field, is what the data handlers later read.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudi0(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Called only from the IdEstudio setter, so the parameter and the field are updated together.
    ''' </summary>
    Protected Sub InicializarEstudi0(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = (IdEstudio)
    End Sub
    Private _tipoSeguimiento As String
    ''' <summary>
    ''' Follows the same pattern as IdEstudio: the setter copies the value into the
    ''' "TipoSeguimiento" report parameter first.
    ''' </summary>
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = (TipoSeguimiento)
    End Sub

#Region "Propiedades de textos e idiomas"
    ''' <summary>
    ''' Each function returns a resource string as it stands. Some names differ from their resource
    ''' keys: PasoUno returns Paso1E8CI, Impacto returns ImpactoExpoRiesgo, ResultadoTotal returns
    ''' ResultadoTotalFactor and Ranking returns Prioridad.
    ''' </summary>
    Shared Function Resultados() As String
        Return My.Resources.Idioma.ResultadosSeguimientoPC
    End Function
    Shared Function FechaCorte() As String
        Return My.Resources.Idioma.FechaCorte
    End Function
    Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Shared Function EscenariodeRiesgo() As String
        Return My.Resources.Idioma.EscenariodeRiesgo
    End Function
    Shared Function PasoUno() As String
        Return My.Resources.Idioma.Paso1E8CI
    End Function
    Shared Function Impacto() As String
        Return My.Resources.Idioma.ImpactoExpoRiesgo
    End Function
    Shared Function Implantadas() As String
        Return My.Resources.Idioma.Implantadas
    End Function
    Shared Function Anuladas() As String
        Return My.Resources.Idioma.Anuladas
    End Function
    Shared Function Pendientes() As String
        Return My.Resources.Idioma.Pendientes
    End Function
    Shared Function TotalAccionesRecomendadas() As String
        Return My.Resources.Idioma.TotalAccionesRecomendadas
    End Function
    Shared Function EnProceso() As String
        Return My.Resources.Idioma.Enproceso
    End Function
    Shared Function Fechas() As String
        Return My.Resources.Idioma.Fechas
    End Function
    Shared Function Aplazadas() As String
        Return My.Resources.Idioma.Aplazadas
    End Function
    Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function
    Shared Function EstadoRecomendaciones() As String
        Return My.Resources.Idioma.EstadoRecomendaciones
    End Function

    'Textos de idioma BD
    Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalFactor
    End Function
    Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function
#End Region

    '----
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the runtime processing report, so parameter values are read from it rather
        ' than from the design-time properties.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim audDaoEjecucionSeguimiento As audDaoEjecucionSeguimiento = New audDaoEjecucionSeguimiento

        'Creando dataset 
        Dim DSReporteUno As DataSet
        Dim dtReporteUno As DataTable
        Dim IdEstudio As String
        Dim TipoSeguimiento As String


        'Obteniendo parametros de entrada 
        ' OBTIENE LOS PARAMETROS DEL REPORTE DESDE "processingReport.Parameters"
        IdEstudio = processingReport.Parameters("IdEstudio").ToString
        TipoSeguimiento = processingReport.Parameters("TipoSeguimiento").ToString

        'Obteniendo datos de consulta Dataser
        DSReporteUno = audDaoEjecucionSeguimiento.EstadisticaEstadoRecomendaciones(IdEstudio, "RI", TipoSeguimiento)

        ' A fresh table named "Table" receives the schema and rows of the first returned table
        ' through Merge. The DAO dataset must contain at least one table. DataMember below must
        ' match this name.
        dtReporteUno = New DataTable("Table") 'Nombre de la tabla a utilizar
        dtReporteUno.Merge(DSReporteUno.Tables.Item(0))
        processingReport.DataMember = "Table" 'Nombre de la tabla a utilizar
        processingReport.DataSource = dtReporteUno 'Llenamos el DataSource con el nuevo DataSet que se creo

        ' FIN DEL CÓDIGO
    End Sub
    ''' <summary>
    ''' The handler rebuilds the pie series from the database on every chart render, reading the
    ''' same two parameters as the report handler.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Dim processingChart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport = processingChart.Report
        Dim Valor As String
        Valor = processingReport.Parameters("IdEstudio").ToString
        Dim Estudio = Valor
        Dim Seguimiento As String = "RI"
        Dim TipoSeguimiento As String = processingReport.Parameters("TipoSeguimiento").ToString

        ' The legend is given a position but then hidden, so slice names appear only through the
        ' X-axis labels.
        Me.Chart1.Legend.Appearance.Position.AlignedPosition = Charting.Styles.AlignedPositions.BottomLeft
        Me.Chart1.Legend.Visible = False

        ' Creando series Estadisticas
        Dim series1 As Charting.ChartSeries = New Charting.ChartSeries
        ' Clearing the series and axis items keeps a repeated render from piling new slices and
        ' labels on top of old ones.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        series1.Name = ""
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        ' A single pie series. Its series-level gradient colors are replaced per slice by the
        ' palette loop further down.
        series1.Type = Telerik.Reporting.Charting.ChartSeriesType.Pie
        series1.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        series1.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue


        series1.Appearance.LabelAppearance.Position.AlignedPosition = Charting.Styles.AlignedPositions.BottomCenter
        series1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        series1.Appearance.LabelAppearance.LabelLocation = Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        'Obteniendo datos del Reporte
        Dim audDaoEjecucionSeguimiento As audDaoEjecucionSeguimiento = New audDaoEjecucionSeguimiento
        Dim DsReporte As DataSet
        DsReporte = audDaoEjecucionSeguimiento.ReporteGraficaEstadisticaEstadoRecomendaciones(Estudio, Seguimiento, TipoSeguimiento)
        Dim index As Integer

        ' Each row becomes one slice, and its EstadoAtencion text becomes the axis label at the
        ' same position. The porcentaje value is rounded to two decimals through Format and CDec,
        ' for example 33.3333 becomes "33.33" and then 33.33. The rounded value is written back
        ' into the row before it is added.
        For Each item As DataRow In DsReporte.Tables(0).Rows
            item("porcentaje") = CDec(Format(item("porcentaje"), "#,##0.00"))

            series1.AddItem(item("porcentaje"))
            Me.Chart1.PlotArea.XAxis.AddItem(item("EstadoAtencion"))
        Next

        'Colores
        index = 0
        ' There are two parallel palettes of nine colors, used as the main and second gradient
        ' colors of each slice.
        Dim a As Color() = {Color.PaleGreen, Color.LightYellow, _
            Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim secondcolors As Color() = {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, _
            Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        Dim item1 As Charting.ChartSeriesItem

        ' The index wraps to 0 after 8, so slices cycle through the nine colors. With 11 rows,
        ' slices 10 and 11 get PaleGreen/MediumSeaGreen and LightYellow/Yellow again.
        For Each item1 In series1.Items
            If index > 8 Then
                index = 0
            End If
            item1.Appearance.FillStyle.MainColor = a(index)
            item1.Appearance.FillStyle.SecondColor = secondcolors(index)
            index = index + 1
        Next

        ' Turning off AutoScale keeps the manually added EstadoAtencion labels instead of
        ' generated ones. The labels sit at a fixed Y offset of 5 with no rotation.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Default
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' The series is attached only after every slice has its colors, so the chart renders with
        ' the final appearance.
        Me.Chart1.Series.Add(series1)
    End Sub

    ''' <summary>
    ''' These are more localized label strings, returned straight from resources.
    ''' </summary>
    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Licencia appends the nombreEmpresa value from the first row of the first table returned by
    ''' LicenciaAdquirida to the Licencia text, separated by a space. At least one row must come
    ''' back, or the Rows(0) access fails.
    ''' </summary>
    Shared Function Licencia() As String
        'inicializar la configuracion
        Dim objConfig As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim audDaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa


        Dim Directorioconfiguracion As DataSet = audDaoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & Directorioconfiguracion.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
