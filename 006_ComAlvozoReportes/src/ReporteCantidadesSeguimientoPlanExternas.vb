' Builds a Telerik report that counts external audit works by state for one fiscal year, company
' and audited company, shown as a table and as a bar chart. The three properties write their
' values into report parameters and also keep them in fields. The two NeedDataSource handlers read
' those fields when they query the follow-up data object. Each handler runs the same query, turns
' one-letter state codes into localized text and computes each row's percentage of the total. The
' report handler then binds the rows as a table named "Table", and the chart handler draws one
' colored bar per row.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports System.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Partial Public Class ReporteCantidadesSeguimientoPlanExternas

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Parámetros "
    Private _annoFiscal As Integer
    ''' <summary>
    ''' The setter writes the report parameter before storing the field. The data handlers read the
    ''' field, not the parameter, so the two agree only when the value is set through this property.
    ''' </summary>
    Public Property AnnoFiscal As Integer
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
        Get
            Return Me._annoFiscal
        End Get
    End Property

    ''' <summary>
    ''' Looks up the parameter by the name "AnnoFiscal", which has to match a parameter defined on
    ''' the report.
    ''' </summary>
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The company id is the third argument of the detail query but the first argument of the total
    ''' query.
    ''' </summary>
    Public Property IdEmpresa As Integer
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return Me._idEmpresa
        End Get
    End Property

    Private _idEmpresaAuditada As Integer
    ''' <summary>
    ''' The audited company id is the first argument of the detail query and the third argument of
    ''' the total query, the reverse of IdEmpresa.
    ''' </summary>
    Public Property IdEmpresaAuditada As Integer
        Set(ByVal value As Integer)
            InicializarEmpresaAuditada(value)
            _idEmpresaAuditada = value
        End Set
        Get
            Return Me._idEmpresaAuditada
        End Get
    End Property


    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Protected Sub InicializarEmpresaAuditada(ByVal IdEmpresaAuditada As Integer)
        Me.ReportParameters("IdEmpresaAuditada").Value = IdEmpresaAuditada
    End Sub
#End Region

    ''' <summary>
    ''' Joins the first row's FechaInicio and FechaFin with a hyphen. The &amp; operator converts
    ''' both to text, and an empty result table throws at Rows(0). No return type is declared, so
    ''' the function returns Object.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim fachadaPlaneacion As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim servicioFiltro As audDaoPlanAnualAuditoria = New audDaoPlanAnualAuditoria
        Dim dsObt = servicioFiltro.ConsultarAnnoFiscal(AnnoFiscal)
        Return dsObt.Tables(0).Rows(0)("FechaInicio") & "-" & dsObt.Tables(0).Rows(0)("FechaFin")
    End Function

    ''' <summary>
    ''' Reads nombreEmpresa from the first company row loaded through the configuration service.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim fachadaConfig As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Return fachadaConfig.CargarEmpresa(IdEmpresa).TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Each shared function from here on returns one string from the Idioma resources, so captions
    ''' follow the resource culture. Several read a key different from their own name, such as
    ''' Ranking reading Prioridad and CategoriaRiesgo reading Factor.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Supervisor() As String
        Return My.Resources.Idioma.Supervisor
    End Function

    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function


    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresa
    End Function

    Public Shared Function Sector() As String
        Return My.Resources.Idioma.Sector
    End Function

    Public Shared Function ReportesegAudProg() As String
        Return My.Resources.Idioma.ReporteCumpleSeguimientoPlanExternas
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function TrabajoARevisar() As String
        Return My.Resources.Idioma.TrabajoARevisar
    End Function
    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.Alcance
    End Function
    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.ImpactoExpoRiesgo
    End Function
    Public Shared Function Duracionestimada() As String
        Return My.Resources.Idioma.Duracionestimada

    End Function

    Public Shared Function Costos() As String
        Return My.Resources.Idioma.Costos

    End Function
    Public Shared Function FechaInicio() As String
        Return My.Resources.Idioma.FechaInicio
    End Function
    Public Shared Function FechaFin() As String
        Return My.Resources.Idioma.FechaFin
    End Function
    Public Shared Function Fechas() As String
        Return My.Resources.Idioma.Fechas

    End Function

    Public Shared Function CategoriaRiesgo() As String
        Return My.Resources.Idioma.Factor

    End Function
    Public Shared Function CantidadAuditorias() As String
        Return My.Resources.Idioma.CantidadAuditorias
    End Function
    Public Shared Function Estado() As String
        Return My.Resources.Idioma.Estado
    End Function

    Public Shared Function porcentajeAuditorias() As String
        Return My.Resources.Idioma.PorcentajeAuditorias
    End Function

    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    ''' <summary>
    ''' The sender is the processing instance of the report, and the data source is set on it rather
    ''' than on this definition.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim fachadaSeguimiento As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Dim servicio As audDaoSeguimiento = New audDaoSeguimiento
        Dim dsSeguimiento As DsSeguimientoExternas

        ' Returns one row per state with its cantidadauditorias count for the given audited
        ' company, year and company.
        dsSeguimiento = servicio.reportecantidadTrabajoAuditoriaExternas(IdEmpresaAuditada, AnnoFiscal, IdEmpresa)

        For Each tblSeguimiento As DsSeguimientoExternas.TblSeguimientoRow In dsSeguimiento.TblSeguimiento

            ' Each test trims the stored value first, so a padded code such as "I " still matches.
            ' Codes other than these five keep their stored value.
            If Trim(tblSeguimiento.estado) = "I" Then
                tblSeguimiento.estado = My.Resources.Idioma.I
            End If
            If Trim(tblSeguimiento.estado) = "E" Then
                tblSeguimiento.estado = My.Resources.Idioma.E
            End If
            If Trim(tblSeguimiento.estado) = "T" Then
                tblSeguimiento.estado = My.Resources.Idioma.T
            End If
            If Trim(tblSeguimiento.estado) = "C" Then
                tblSeguimiento.estado = My.Resources.Idioma.C
            End If
            If Trim(tblSeguimiento.estado) = "A" Then
                tblSeguimiento.estado = My.Resources.Idioma.A
            End If


            Dim cantidadTotalAudi As Integer
            Dim porcentajeAudi As Decimal
            ' The total is fetched again on every row and does not depend on the row. A total of
            ' zero makes the quotient infinite or NaN, which cannot convert to Decimal and throws.
            cantidadTotalAudi = servicio.reporteTotalcantidadTrabajoAuditoriaexternas(IdEmpresa, AnnoFiscal, IdEmpresaAuditada)
            ' The / operator divides as Double before rounding, and porcentajeAudi is a Decimal,
            ' so the two decimals survive: 1 of 8 works gives 12.5, as in the chart.
            porcentajeAudi = Math.Round(tblSeguimiento.cantidadauditorias * 100 / cantidadTotalAudi, 2)
            tblSeguimiento.porcentajeAuditorias = porcentajeAudi


        Next

        ' Merge copies the typed rows and columns into an untyped table whose name matches the
        ' DataMember set below.
        Dim table As DataTable = New DataTable("Table")
        table.Merge(dsSeguimiento.TblSeguimiento)


        processingReport.DataMember = "Table"


        processingReport.DataSource = table




    End Sub


    ''' <summary>
    ''' Runs its own query and repeats the state translation and percentage work, so the chart
    ''' shares no rows with the report table. Both reads use the same three property values.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Appearance.Position.AlignedPosition = AlignedPositions.Bottom
        Me.Chart1.Legend.Visible = False

        ' A single bar series is used. It has an empty name because the legend is hidden.
        Dim barSeries = New ChartSeries()
        barSeries.Name = ""
        barSeries.Type = ChartSeriesType.Bar
        barSeries.Appearance.FillStyle.MainColor = Color.LightBlue
        barSeries.Appearance.FillStyle.SecondColor = Color.Blue
        barSeries.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Center
        barSeries.Appearance.TextAppearance.TextProperties.Color = Color.Black
        barSeries.Appearance.LabelAppearance.LabelLocation = Styles.StyleSeriesItemLabel.ItemLabelLocation.Outside

        ' The two palettes are read in parallel at the same index: the first array gives each bar
        ' its main color and the second its second fill color.
        Dim listaColoresF1 As Color() = New Color() {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim listaColoresF2 As Color() = New Color() {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        Dim cPos, cantAlm As Integer

        Dim servicio As audDaoSeguimiento = New audDaoSeguimiento
        Dim dsSeguimiento As DsSeguimientoExternas

        dsSeguimiento = servicio.reportecantidadTrabajoAuditoriaExternas(IdEmpresaAuditada, AnnoFiscal, IdEmpresa)

        For Each tblSeguimiento As DsSeguimientoExternas.TblSeguimientoRow In dsSeguimiento.TblSeguimiento

            If Trim(tblSeguimiento.estado) = "I" Then
                tblSeguimiento.estado = My.Resources.Idioma.I
            End If
            If Trim(tblSeguimiento.estado) = "E" Then
                tblSeguimiento.estado = My.Resources.Idioma.E
            End If
            If Trim(tblSeguimiento.estado) = "T" Then
                tblSeguimiento.estado = My.Resources.Idioma.T
            End If
            If Trim(tblSeguimiento.estado) = "C" Then
                tblSeguimiento.estado = My.Resources.Idioma.C
            End If
            If Trim(tblSeguimiento.estado) = "A" Then
                tblSeguimiento.estado = My.Resources.Idioma.A
            End If


            Dim cantidadTotalAudi As Integer
            Dim porcentajeAudi As Decimal
            cantidadTotalAudi = servicio.reporteTotalcantidadTrabajoAuditoriaexternas(IdEmpresa, AnnoFiscal, IdEmpresaAuditada)
            porcentajeAudi = Math.Round(tblSeguimiento.cantidadauditorias * 100 / cantidadTotalAudi, 2)
            tblSeguimiento.porcentajeAuditorias = porcentajeAudi

        Next

        ' Clearing the series and the axis items first stops bars and labels from piling up if
        ' this handler runs more than once.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()
        ' Bars and axis labels are added in the same row order, so bar i lines up with the
        ' translated state label i.
        For Each tblSeguimiento As DsSeguimientoExternas.TblSeguimientoRow In dsSeguimiento.TblSeguimiento

            barSeries.AddItem(Convert.ToDouble(tblSeguimiento.porcentajeAuditorias))
            Chart1.PlotArea.XAxis.AddItem(tblSeguimiento.estado)

        Next

        ' cantAlm is the last palette index. After the ninth bar cPos reaches 9, so the tenth bar
        ' resets it to 0. With 11 rows, bars 10 and 11 reuse the first two color pairs.
        cPos = 0
        cantAlm = 8

        For Each ExtendedBar As ChartSeriesItem In barSeries.Items

            If cPos > cantAlm Then
                cPos = 0
            End If
            ExtendedBar.Appearance.FillStyle.MainColor = listaColoresF1(cPos)
            ExtendedBar.Appearance.FillStyle.SecondColor = listaColoresF2(cPos)

            cPos = cPos + 1
        Next

        ' Turning autoscale off makes the axis show the state labels added above instead of
        ' generated ticks. The labels are placed by hand, 5 units down and turned 10 degrees.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 10
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = ChartAxisVisibility.True
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black


        ' The series is added only after every item has its colors.
        Chart1.Series.Add(barSeries)

    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Returns the license caption, a space, and nombreEmpresa from the first row of the
    ''' acquired-license query. An empty result throws at Rows(0).
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim fachadaConfig As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsRet As DataSet
        dsRet = daoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & dsRet.Tables(0).Rows(0)("nombreEmpresa")

    End Function

End Class
