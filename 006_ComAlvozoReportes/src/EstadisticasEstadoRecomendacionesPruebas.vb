' Builds a Telerik report on the state of recommendations for one study: a table from one
' data-access query and a bar chart of percentages per attention state from a second query.
' Callers set IdEstudio, IdEmpresa, TipoSeguimiento and IdEtapa, and each setter copies its value
' into the report parameter of the same name as well as its backing field. When rendering, the
' report's NeedDataSource handler reads the properties, while the chart's handler reads the
' parameters back from the processing report, so both copies must be filled before the report
' runs. The many shared functions only return resource text or study and license names.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports System.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles
Imports Com.Alvozo.LogicaNegocio
Partial Public Class EstadisticasEstadoRecomendacionesPruebas
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
        Private _idEstudio As Integer
    ''' <summary>
    ''' The setter writes the report parameter before the field, and needs a parameter named
    ''' "IdEstudio" to be defined on the report; the chart reads that parameter rather than this
    ''' field.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            Me.InicializarEstudi0(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Called only from the IdEstudio setter, so the parameter and the field always get the same
    ''' value through the property.
    ''' </summary>
    Protected Sub InicializarEstudi0(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Private _tipoSeguimiento As String
    ''' <summary>
    ''' Its parameter value feeds the chart query, and the field feeds the table query in
    ''' NeedDataSource.
    ''' </summary>
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(value As String)
            Me.InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub
    Private _idEtapa As String
    ''' <summary>
    ''' The setter uses the implicit Value argument; unlike IdEstudio this is text and is passed as
    ''' is to the table query.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set
            Me.InicializarEtapa(Value)
            _idEtapa = Value
        End Set
    End Property
    Protected Sub InicializarEtapa(IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result comes back as Object; it holds the first 10
    ''' characters of MaximaFechaCorte from the first row, or an empty string when the query returns
    ''' no rows.
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(idEstudio As Integer, idEtapa As String)
        Dim audDaoEjecucionSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        Dim Ds As DataSet = audDaoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Dim MaximaFechaCorte As String = ""
        If Ds.Tables(0).Rows.Count > 0 Then
            ' Strings.Left turns the column value into text and cuts it, so a 19-character value
            ' keeps only its first 10 characters while a shorter one stays unchanged.
            MaximaFechaCorte = Strings.Left(Ds.Tables(0).Rows(0)("MaximaFechaCorte"), 10)
        Else
            MaximaFechaCorte = ""
        End If
        Return MaximaFechaCorte
    End Function


    ''' <summary>
    ''' Loads the study through the service locator and reads row 0 of TblEstudio, so it expects the
    ''' study id to match at least one row.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(idEstudio As Integer)
        'Obtener nombre del estudio
        Dim sistemaGestionRiesgos As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudio As DsEstudio = sistemaGestionRiesgos.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Despite taking a study id, it returns the company name stored on that study's first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(idEstudio As Integer)
        'Obtener nombre de la empresa
        Dim sistemaGestionRiesgos As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudio As DsEstudio = sistemaGestionRiesgos.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEmpresa
    End Function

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
    ''' <summary>
    ''' Chooses the heading by exact match: "PC" and "PS" each pick their own resource text, and any
    ''' other value, including Nothing, gives an empty string.
    ''' </summary>
    Public Shared Function TitMayorReporteMotivosResultadosFechaCorte(TipoSeguimiento As String) As String
        Dim TitMayor As String = ""
        If TipoSeguimiento = "PC" Then
            TitMayor = My.Resources.Idioma.EjecucionSeguimientoPC
        ElseIf TipoSeguimiento = "PS" Then
            TitMayor = My.Resources.Idioma.EjecucionSeguimientoPS
        End If
        Return TitMayor
    End Function

    Public Shared Function ReporteEstadisitcasEstadoRecomendaciones() As String
        Return My.Resources.Idioma.ReporteEstadisitcasEstadoRecomendacionesPruebas
    End Function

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
    ''' <summary>
    ''' The sender is the processing instance of this report, so the data source set here applies to
    ''' the current render.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim audDaoEjecucionSeguimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        ' Uses the property values, not the report parameters, with the audit type fixed to "RI".
        Dim Ds As DataSet = audDaoEjecucionSeguimiento.EstadisticaEstadoRecomendacionesPruebas(IdEstudio, "RI", TipoSeguimiento, Me.IdEtapa)
        Dim dt As New DataTable("Table")
        ' Merging into a new table named "Table" gives the data a known name, which the DataMember
        ' line below must match.
        dt.Merge(Ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub


    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Dim processingChart As Telerik.Reporting.Processing.Chart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport As Telerik.Reporting.Processing.Report = processingChart.Report

        ' Values are read from the processing report's parameters, which the property setters
        ' filled, and turned into text for the query.
        Dim ParamIdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim ParamTipoAuditoria As String = "RI"
        Dim ParamTipoSeguimiento As String = processingReport.Parameters("TipoSeguimiento").ToString

        ' The legend gets a position but is hidden, so only the bars and axis labels show.
        Chart1.Legend.Appearance.Position.AlignedPosition = AlignedPositions.Bottom
        Chart1.Legend.Visible = False

        Dim series As New Telerik.Reporting.Charting.ChartSeries
        ' Clearing the series and axis items before adding new ones stops items from an earlier
        ' render of the same chart definition from adding up.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        series.Name = ""
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()

        'Bar chart type 
        series.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        series.Appearance.FillStyle.MainColor = Color.LightBlue
        series.Appearance.FillStyle.SecondColor = Color.Blue

        series.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Center
        series.Appearance.TextAppearance.TextProperties.Color = Color.Black
        series.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim accesoDatosAudiriarFactoresRiesgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento

        ' Each row supplies one bar value (porcentaje) and one axis label (EstadoAtencion), added
        ' in the same order so that labels and bars match by position.
        Dim ReporteEstados As DataSet = accesoDatosAudiriarFactoresRiesgos.ReporteGraficaEstadisticaEstadoRecomendacionesPruebas(ParamIdEstudio, ParamTipoAuditoria, ParamTipoSeguimiento)
        For Each row As DataRow In ReporteEstados.Tables(0).Rows
            ' Rounds to two decimals by formatting and parsing back, for example 33.3333 becomes
            ' "33.33" and then 33.33; the rounded value is also written back into the row.
            row("porcentaje") = CDec(Format(row("porcentaje"), "#,##0.00"))
            series.AddItem(row("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(row("EstadoAtencion"))
        Next

        Dim idx As Integer = 0

        Dim colorCool1 As Color() = New Color(8) {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim colorCool2 As Color() = New Color(8) {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        ' Both color arrays have nine entries (New Color(8) gives indices 0 to 8). The idx > 8
        ' reset keeps the index inside them, so the two arrays must keep the same length.
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In series.Items
            If idx > 8 Then
                idx = 0
            End If
            ' With eleven bars, the tenth and eleventh reuse the first two color pairs.
            item.Appearance.FillStyle.MainColor = colorCool1(idx)
            item.Appearance.FillStyle.SecondColor = colorCool2(idx)
            idx += 1
        Next

        ' Automatic scaling is turned off so the axis keeps the labels added in the loop instead
        ' of building its own scale; labels sit at a fixed offset of 5 with no rotation.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5.0F
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The series is added only after every item has its colors, so the chart gets it complete.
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
    ''' <summary>
    ''' Appends the company name from the first row of LicenciaAdquirida to the license text with
    ''' one space between them, so text "X" and name "Y" give "X Y"; at least one row must exist.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet = DaoEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
