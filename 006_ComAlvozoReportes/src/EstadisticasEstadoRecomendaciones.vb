Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports System
Imports System.Data
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports com.alvozo.accesodatosimpl.audEjecutarAuditoria

Partial Public Class EstadisticasEstadoRecomendaciones


    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _tipoSeguimiento As String
    Private _idEtapa As String
    Public Sub New()
        MyBase.new()

        'Requerida por el Diseñador de informes de Telerik
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Obtiene o establece un identificador de estudio
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set before the field. Expressions in the designer that read
            ' Parameters.IdEstudio then see the same value as this property.
            Me.InicializarEstudi0(value)
            _idEstudio = value
        End Set
    End Property


    ''' <summary>
    ''' Inicializa el parámetro IdEstudio
    ''' </summary>
    Protected Sub InicializarEstudi0(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Obtiene o establece un identificador de Empresa
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is set first, as for IdEstudio, so designer expressions and the
            ' property agree.
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property


    ''' <summary>
    ''' Inicializa el parámetro Empresa
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Obtiene o establece un identificador de tipo de seguimiento
    ''' </summary>
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            ' The parameter is set first, as for IdEstudio. The title expression reads
            ' Parameters.TipoSeguimiento.
            Me.InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property


    ''' <summary>
    ''' Inicializa el parámetro TipoSeguimiento
    ''' </summary>
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub
    ''' <summary>
    ''' Obtiene o establece un identificador de etapa
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The parameter is set first, as for IdEstudio. The header's cut-off date expression
            ' reads Parameters.IdEtapa.
            Me.InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property


    ''' <summary>
    ''' Inicializa el parámetro etapa
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    ''' <summary>
    ''' obtener la maxima fecha de corte
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String) As Object
        Dim ldsObtenerDatos As DataSet
        Dim DaoEjecutarSeguimiento As New audDaoEjecucionSeguimiento
        Dim fechaCorte As String = ""
        ldsObtenerDatos = DaoEjecutarSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)

        ' The query must return at least one table; only its first row is read.
        If ldsObtenerDatos.Tables(0).Rows.Count > 0 Then
            ' Only the first ten characters of the value's text form are kept, which drops any
            ' time part. With no rows, an empty string is returned, and the header then shows the
            ' title followed by one space.
            fechaCorte = Left(ldsObtenerDatos.Tables(0).Rows(0).Item("MaximaFechaCorte"), 10)
        Else
            fechaCorte = ""
        End If

        Return fechaCorte
    End Function

    ''' <summary>
    ''' Obtener Nombre del estudio
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer) As Object
        Dim NombfcEst As String
        Dim dsEst As DsEstudio
        Dim SGR As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        SGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEst = SGR.CargarEstudio(idEstudio)
        ' Only the first study row is read. An id that matches no study leaves the table empty,
        ' and indexing row 0 fails.
        NombfcEst = dsEst.TblEstudio(0).nombreEstudio
        Return NombfcEst

    End Function


    ''' <summary>
    ''' Obtener Nombre de la empresa del estudio
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer) As Object
        Dim NombreFcEmp As String
        Dim dsEst As DsEstudio
        Dim SGR As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        SGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEst = SGR.CargarEstudio(idEstudio)
        ' This works the same way as obtenerNombreEstudio: the first row must exist.
        NombreFcEmp = dsEst.TblEstudio(0).nombreEmpresa
        Return NombreFcEmp

    End Function

    ''' <summary>
    ''' constante para poner el pages en el reporte
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' constante para poner la ponderación
    ''' </summary>
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function
    ''' <summary>
    ''' constante para poner nombre empresa
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' constante para poner responsables
    ''' </summary>
    Public Shared Function Responsables() As String
        Return My.Resources.Idioma.AuditorResponsable
    End Function
    ''' <summary>
    ''' constante para poner fecha de corte
    ''' </summary>
    Public Shared Function FechaCorte() As String
        Return My.Resources.Idioma.FechaCorte
    End Function


    Public Shared Function TitMayorReporteMotivosResultadosFechaCorte(ByVal TipoSeguimiento As String) As String
        Dim TituloRepor As String = ""
        ' Only "PC" and "PS" produce a title. Any other value, including Nothing, returns an empty
        ' string, and the title box stays blank.
        If TipoSeguimiento = "PC" Then
            TituloRepor = My.Resources.Idioma.EjecucionSeguimientoPC
        ElseIf TipoSeguimiento = "PS" Then
            TituloRepor = My.Resources.Idioma.EjecucionSeguimientoPS
        End If

        Return TituloRepor
    End Function


    ''' <summary>
    ''' constante para poner Titulo del reporte
    ''' </summary>
    Public Shared Function ReporteEstadisitcasEstadoRecomendaciones() As String
        Return My.Resources.Idioma.ReporteEstadisitcasEstadoRecomendaciones
    End Function

    ''' <summary>
    ''' constante para poner id para reporte
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function


    ''' <summary>
    ''' constante para poner escenario de riesgo para el reporte
    ''' </summary>
    Public Shared Function EscenariodeRiesgo() As String
        Return My.Resources.Idioma.EscenariodeRiesgo
    End Function
    ''' <summary>
    ''' constante para poner alcance para el reporte
    ''' </summary>
    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.Alcance
    End Function
    ''' <summary>
    ''' constante para poner impacto en reporte
    ''' </summary>
    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.ImpactoExpoRiesgo
    End Function
    ''' <summary>
    ''' constante para poner en el reporte el texto implantadas.
    ''' </summary>
    Public Shared Function Implantadas() As String
        Return My.Resources.Idioma.Implantadas
    End Function
    ''' <summary>
    ''' constante para poner el texto anuladas en el reporte
    ''' </summary>
    Public Shared Function Anuladas() As String
        Return My.Resources.Idioma.Anuladas
    End Function
    ''' <summary>
    ''' constante para poner en pendientes
    ''' </summary>
    Public Shared Function Pendientes() As String
        Return My.Resources.Idioma.Pendientes
    End Function
    ''' <summary>
    ''' constante para obtener el total de recomendaciones.
    ''' </summary>
    Public Shared Function TotalAccionesRecomendadas() As String
        Return My.Resources.Idioma.TotalAccionesRecomendadas
    End Function
    ''' <summary>
    ''' constante para obtener en proceso
    ''' </summary>
    Public Shared Function EnProceso() As String
        Return My.Resources.Idioma.Enproceso
    End Function
    ''' <summary>
    ''' constante para obtener fechas
    ''' </summary>
    Public Shared Function Fechas() As String
        Return My.Resources.Idioma.Fechas
    End Function
    ''' <summary>
    ''' constante para obtener aplazadas
    ''' </summary>
    Public Shared Function Aplazadas() As String
        Return My.Resources.Idioma.Aplazadas
    End Function
    ''' <summary>
    ''' constante para obtener Porcentaje
    ''' </summary>
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function
    ''' <summary>
    ''' constante para obtener el estado de recomendaciones para el grafico.
    ''' </summary>
    Public Shared Function EstadoRecomendaciones() As String
        Return My.Resources.Idioma.EstadoRecomendaciones
    End Function
    ''' <summary>
    ''' constante para poner resultado total para reporte
    ''' </summary>
    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalFactor
    End Function

    ''' <summary>
    ''' constante para poner ranking
    ''' </summary>
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    ''' <summary>
    ''' This reads the IdEstudio and TipoSeguimiento properties, while the chart reads the report
    ''' parameters. The property setters keep the two in step, so set the properties rather than
    ''' only the parameters.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim DaoEjecutarSeguimiento As New audDaoEjecucionSeguimiento
        Dim ldsDatos As DataSet

        ' The stage is fixed as "RI" here and in the chart query. Only the header cut-off date
        ' uses the IdEtapa parameter.
        ldsDatos = DaoEjecutarSeguimiento.EstadisticaEstadoRecomendaciones(Me.IdEstudio,
                                                                                   "RI",
                                                                                   Me.TipoSeguimiento)


        Dim ldtDatos As DataTable

        ' The rows are merged into a table named "Table" so that the DataMember below finds it.
        ' Renaming one means renaming the other. Only the first table of the DataSet is used.
        ldtDatos = New DataTable("Table")
        ldtDatos.Merge(ldsDatos.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = ldtDatos

    End Sub


    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Chart1.NeedDataSource
        Dim processingChart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport = processingChart.Report
        Dim colorBack() As Color
        Dim colorFront() As Color


        Dim idEstudio As String
        ' The study id comes through as text and is turned back into a number with CInt further
        ' down. A non-numeric value fails there.
        idEstudio = processingReport.Parameters("IdEstudio").ToString


        Dim idEtapa As String
        idEtapa = "RI"
        Dim TipoSeguimiento As String
        TipoSeguimiento = processingReport.Parameters("TipoSeguimiento").ToString

        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.Legend.Visible = False


        Dim serie As New Telerik.Reporting.Charting.ChartSeries()
        ' Series and axis items are cleared before they are rebuilt, so a second render of the
        ' chart does not pile up extra slices or labels.
        Chart1.Series.Clear()

        Chart1.PlotArea.XAxis.Clear()

        serie.Name = "" + ""
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        serie.Type = Telerik.Reporting.Charting.ChartSeriesType.Pie
        serie.Appearance.FillStyle.MainColor = Color.LightBlue
        serie.Appearance.FillStyle.SecondColor = Color.Blue

        serie.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)

        serie.Appearance.TextAppearance.TextProperties.Color = Color.Black

        serie.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Outside

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        Dim ds As System.Data.DataSet = dao.ReporteGraficaEstadisticaEstadoRecomendaciones(CInt(idEstudio), idEtapa, TipoSeguimiento)


        For Each row As Data.DataRow In ds.Tables(0).Rows
            ' This rounds the percentage to two decimals by formatting it and parsing it back;
            ' 33.3333 becomes "33.33" and then 33.33. The rounded value is written back into the
            ' row, so the slice gets the same value.
            row("porcentaje") = CDec(Format(row("porcentaje"), "#,##0.00"))

            ' The slice and its axis label are added in the same pass, so slice n keeps label n.
            ' Adding to one without the other would shift every label after it.
            serie.AddItem(row("porcentaje"))
            Chart1.PlotArea.XAxis.AddItem(row("EstadoAtencion"))
        Next

        Dim colores As Integer = 0

        ' Keep both arrays at nine entries and in matching order, or the bound of 8 in the loop
        ' below no longer fits them.
        colorBack = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, _
                                         Color.OrangeRed, Color.Plum, _
                                         Color.Lavender, Color.Beige, _
                                         Color.GhostWhite, Color.SeaGreen}
        colorFront = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, _
                                         Color.Orange, Color.Orchid, _
                                         Color.Gray, Color.Khaki, _
                                         Color.CadetBlue, Color.LightSeaGreen}

        ' Both arrays are read with the same counter, so an item's fill and gradient colours come
        ' from the same position. Indexes run from 0 to 8, which matches the nine entries each
        ' array holds.
        For Each serieItem As Telerik.Reporting.Charting.ChartSeriesItem In serie.Items
            If colores > 8 Then
                colores = 0
            End If
            serieItem.Appearance.FillStyle.MainColor = colorBack(colores)
            serieItem.Appearance.FillStyle.SecondColor = colorFront(colores)
            colores += 1
        Next

        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = CType(0, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = CType(5.0, Single)
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]

        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' The series is added only after all its items and colours are set.
        Chart1.Series.Add(serie)
    End Sub
    ''' <summary>
    ''' obtiene una cadena en el idioma seleccionado
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    ''' <summary>
    ''' obtiene una cadena en el idioma seleccionado
    ''' </summary>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' obtiene una cadena en el idioma seleccionado
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    ''' <summary>
    ''' obtiene una cadena en el idioma seleccionado
    ''' </summary>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    ''' <summary>
    ''' obtiene una cadena en el idioma seleccionado
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' obtiene el nombre del usuario registrado por la licencia 
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim servConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim ldsLicencia As DataSet = daoEmpresa.LicenciaAdquirida()
        ' The licence holder's name is taken from the first row of the first table, so at least
        ' one licence row must exist.
        Return My.Resources.Idioma.Licencia & " " & ldsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
