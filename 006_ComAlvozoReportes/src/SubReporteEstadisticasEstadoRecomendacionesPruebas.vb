' Defines a Telerik subreport that shows recommendation-status statistics for a study's follow-up
' tests as a detail table and a bar chart. Callers set IdEstudio, TipoSeguimiento and IdEtapa, and
' each setter copies its value into the report parameter of the same name. When the report
' renders, the two NeedDataSource handlers read those parameters back from the processing instance
' and query the follow-up DAO with the fixed evaluation type "RI". Public shared functions return
' localized label text from the Idioma resources and header values: study name, company name, last
' cutoff date and license holder.
Imports System.Drawing
Imports Com.Alvozo.AccesoDatos.audEstudio
Imports Com.Alvozo.AccesoDatosImpl.audEstudio
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Map
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatos.audEjecutarAuditoria
Partial Public Class SubReporteEstadisticasEstadoRecomendacionesPruebas
    Inherits telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent creates the designer-defined parameters and Chart1, which the setters
    ''' and handlers look up by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property IdEstudio() As Integer
        Set(ByVal value As Integer)
            ' The parameter is written before the backing field, so if the parameter lookup
            ' throws, _idEstudio keeps its old value.
            InicializarEstudi0(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property

    Protected Sub InicializarEstudi0(ByVal IdEstudio As Integer)
        ' Rendering reads this report parameter, not _idEstudio, so only this assignment changes
        ' the data that loads.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property TipoSeguimiento() As String
        Set(ByVal value As String)
            ' Same order as IdEstudio: the parameter first, then the field.
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
        Get
            Return _tipoSeguimiento
        End Get
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    Public Property IdEtapa() As String
        Set(ByVal value As String)
            ' Same order as IdEstudio; the stage code is kept as a string and passed to the detail
            ' query unchanged.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
        Get
            Return _idEtapa
        End Get
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    ''' <summary>
    ''' These fields only serve the getters; both data handlers read the report parameters instead.
    ''' </summary>
    Private _idEstudio As Integer
    Private _tipoSeguimiento As String
    Private _idEtapa As String

    'obtiene la ultima fecha de corte

    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim objDao As New audDaoEjecucionSeguimiento
        Dim dtMaxCorte As DataSet
        ' The DAO call uses the given study and stage.
        dtMaxCorte = objDao.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        ' Takes the first row of the first table and keeps the first 10 characters of
        ' MaximaFechaCorte, which drops any time part; an empty table makes Rows(0) throw. No
        ' return type is declared, so the result is Object.
        Return Strings.Left(dtMaxCorte.Tables(0).Rows(0).Item("MaximaFechaCorte"), 10)
    End Function

    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim dsEstudio As DsEstudio
        ' The service is looked up on every call, and the whole study is loaded just to read one
        ' column; obtenerNombreEmpresa repeats the same load.
        Dim _servicioGestionRiesgos As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = _servicioGestionRiesgos.CargarEstudio(idEstudio)
        ' Only the first TblEstudio row is read; an unknown study with no rows throws here.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim dsEstudio As DsEstudio
        Dim _servicioGestionRiesgos As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = _servicioGestionRiesgos.CargarEstudio(idEstudio)
        Return dsEstudio.TblEstudio(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Each wrapper like this returns one resource string, so label text follows the culture of the
    ''' Idioma resources.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Responsables() As String
        Return My.Resources.Idioma.AuditorResponsable
    End Function
    Public Shared Function FechaCorte() As String
        Return My.Resources.Idioma.FechaCorte
    End Function
    'Titulo del Reporte
    Public Shared Function TitMayorReporteMotivosResultadosFechaCorte(ByVal TipoSeguimiento As String) As String
        ' Any code other than "PC" or "PS" leaves the title as an empty string.
        Dim titulo As String = ""

        If TipoSeguimiento = "PC" Then
            titulo = My.Resources.Idioma.EjecucionSeguimientoPC
        ElseIf TipoSeguimiento = "PS" Then
            titulo = My.Resources.Idioma.EjecucionSeguimientoPS
        End If
        Return titulo
    End Function

    Public Shared Function ReporteEstadisitcasEstadoRecomendaciones() As String
        Return My.Resources.Idioma.ReporteEstadisitcasEstadoRecomendacionesPruebas
    End Function
    'Labels para el detalle
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.Alcance
    End Function
    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.ImpactoExpoRiesgo
    End Function
    Public Shared Function Implantadas() As String
        Return My.Resources.Idioma.Implantadas
    End Function
    Public Shared Function Anuladas() As String
        Return My.Resources.Idioma.Anuladas
    End Function
    Public Shared Function Pendientes() As String
        Return My.Resources.Idioma.Pendientes
    End Function
    Public Shared Function TotalAccionesRecomendadas() As String
        Return My.Resources.Idioma.TotalAccionesRecomendadas
    End Function
    Public Shared Function EnProceso() As String
        Return My.Resources.Idioma.Enproceso
    End Function
    Public Shared Function Fechas() As String
        Return My.Resources.Idioma.Fechas
    End Function
    Public Shared Function Aplazadas() As String
        Return My.Resources.Idioma.Aplazadas
    End Function
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function
    Public Shared Function EstadoRecomendaciones() As String
        Return My.Resources.Idioma.EstadoRecomendaciones
    End Function
    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalFactor
    End Function
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function
    Public Shared Function Resultados() As String
        Return My.Resources.Idioma.ResultadosSeguimientoPC
    End Function
    'Labels del footer
    Public Shared Function EtapaSeguimiento(ByVal TipoSeguimiento As String) As String
        Dim etapa As String = ""
        ' Maps the three follow-up types CI, PC and PS to their localized names; any other value
        ' returns an empty string.
        If TipoSeguimiento = "CI" Then
            etapa = My.Resources.Idioma.ControlInterno
        ElseIf TipoSeguimiento = "PC" Then
            etapa = My.Resources.Idioma.PruebasCumplimiento
        ElseIf TipoSeguimiento = "PS" Then
            etapa = My.Resources.Idioma.PruebasSustantivas
        End If
        Return etapa
    End Function

    Public Shared Function PasoUno(ByVal Etapa As String) As String
        Dim etapaSeguimiento As String = ""
        ' Only these three literal stage codes produce step-one text; any other stage returns an
        ' empty string.
        If (Etapa = "040405") Then
            etapaSeguimiento = My.Resources.Idioma.Paso1E8CI
        ElseIf (Etapa = "040406") Then
            etapaSeguimiento = My.Resources.Idioma.Paso1E8PC
        ElseIf (Etapa = "040407") Then
            etapaSeguimiento = My.Resources.Idioma.Paso1E8PS
        End If
        Return etapaSeguimiento
    End Function


    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' sender is the processing instance, whose Parameters hold the values set through the
        ' properties or supplied at render time.
        Dim report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim objDaoAuditoria As New audDaoEjecucionSeguimiento
        Dim dtReporte As DataTable
        Dim dsReporte As DataSet
        Dim IdEstudio As String
        ' ToString on Value throws if the parameter has no value, so all three parameters must be
        ' set before rendering.
        Dim TipoSeguimiento As String = report.Parameters.Item("TipoSeguimiento").Value.ToString()
        Dim IdEtapa As String
        IdEstudio = report.Parameters.Item("IdEstudio").Value.ToString()
        IdEtapa = report.Parameters.Item("IdEtapa").Value.ToString()
        ' For "PC" the subtitle is the Resultados text, a space, then the PruebasCumplimiento
        ' text; for an unmatched type it ends in a trailing space.
        Me.TxtTituloMenor.Value = Resultados() + " " + EtapaSeguimiento(TipoSeguimiento)

        ' The study id is passed as a string, the evaluation type is always "RI", and only the
        ' first returned table is used.
        dsReporte = objDaoAuditoria.EstadisticaEstadoRecomendacionesPruebas(IdEstudio, "RI", TipoSeguimiento, IdEtapa)
        ' Merge copies the schema and rows of the first result table into a new table named
        ' "Table".
        dtReporte = New DataTable("Table")
        dtReporte.Merge(dsReporte.Tables(0))

        ' DataMember must match the name given to dtReporte above, or the report binds to nothing.
        report.DataMember = "Table"
        report.DataSource = dtReporte

    End Sub

    Private Sub Chart1_NeedDataSource(sender As Object, e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The chart reads its parameters through its own processing report; unlike the detail
        ' query, it passes no stage.
        Dim processingChart = DirectCast(sender, Telerik.Reporting.Processing.Chart)
        Dim reportProcessing = processingChart.Report
        Dim IdEstudio As String = reportProcessing.Parameters.Item("IdEstudio").Value.ToString()
        Dim tipoEvaluacion As String = "RI"
        Dim TipoSeguimiento As String = reportProcessing.Parameters.Item("TipoSeguimiento").Value.ToString()
        ' The legend position is set but the legend is then hidden, so it has no visible effect.
        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        Chart1.Legend.Visible = False

        Dim series As New Telerik.Reporting.Charting.ChartSeries()

        ' Chart1 is the definition item, so its series and axis items are cleared to keep bars
        ' from earlier renders from piling up.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        series.Name = ""
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        series.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue
        series.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        series.Appearance.TextAppearance.TextProperties.Color = Color.Black
        series.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim objDaoAuditoria As New audDaoEjecucionSeguimiento
        Dim dsReporte As DataSet
        dsReporte = objDaoAuditoria.ReporteGraficaEstadisticaEstadoRecomendacionesPruebas(IdEstudio, tipoEvaluacion, TipoSeguimiento)
        'Fill Chart Data Values
        Dim row As DataRow
        For Each row In dsReporte.Tables(0).Rows

            ' Rounds by formatting to two decimals and converting back, overwriting the row value;
            ' for example 33.3333 becomes "33.33" and then 33.33.
            row("porcentaje") = CDec(Format(row("porcentaje"), "#,##0.00"))
            ' Each row adds one bar and one x-axis label in the same order, so bar n lines up with
            ' the status in row n.
            series.AddItem(row("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(row("EstadoAtencion"))
        Next

        Dim i As Int32 = 0
        Dim paletaPrincipal() As System.Drawing.Color = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim paletaSecundaria() As System.Drawing.Color = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}
        ' Items are coloured from paletaPrincipal and paletaSecundaria by the same index, reset past 8,
        ' so both arrays must keep at least nine entries.
        For Each chartSeriesItem As Telerik.Reporting.Charting.ChartSeriesItem In series.Items
            ' With ten rows, the tenth bar resets i from 9 to 0 and gets the same colours as the
            ' first.
            If (i > 8) Then
                i = 0
            End If
            ' These per-item fills override the series-wide LightBlue and Blue set earlier.
            chartSeriesItem.Appearance.FillStyle.MainColor = paletaPrincipal(i)
            chartSeriesItem.Appearance.FillStyle.SecondColor = paletaSecundaria(i)
            i = i + 1
        Next


        ' With AutoScale off, the axis shows the status labels added in the loop instead of a
        ' generated scale.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Center
        ' Auto is turned off so that the fixed Y offset of 5 takes effect.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The series is attached last, after all its items have been added and coloured.
        Chart1.Series.Add(series)
    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim objDaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim lic As DataSet
        lic = objDaoEmpresa.LicenciaAdquirida()
        ' Appends the first row's nombreEmpresa to the localized license label with a space
        ' between; an empty result throws on Rows(0).
        Return (My.Resources.Idioma.Licencia & " " & lic.Tables(0).Rows(0).Item("nombreEmpresa"))
    End Function

End Class
