' Supplies a Telerik report that lists audit candidate works for one fiscal year, company, audited
' company and sector, with a Gantt chart of the works' dates. Callers set the four public
' properties before rendering, and each setter writes both a report parameter and a backing field.
' Both NeedDataSource handlers read the backing fields when the report is processed. The report
' handler loads the candidate works, overwrites each row's day counts with estimated times from
' the planning service, and binds a copy as a table named Table. The shared functions return
' localized captions from the Idioma resources or look up single values through the data services.
Imports System
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing


Partial Public Class programaTrabajosAuditoriasDetalleExternas
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Backing field for AnnoFiscal; both data source handlers read this field, not the report
    ''' parameter.
    ''' </summary>
    Dim _annoFiscal As Integer
    ''' <summary>
    ''' Pushes the year into the report parameter named AnnoFiscal, so that name must match a
    ''' parameter defined on the report.
    ''' </summary>
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)

        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written first, so the field is only updated once that assignment
            ' has returned.
            InicializarAnnoFiscal(value)
            _annoFiscal = value

        End Set
    End Property

    ''' <summary>
    ''' Backing field for IdEmpresa, passed as the company argument to every query in both handlers.
    ''' </summary>
    Dim _idEmpresa As Integer

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Same order as AnnoFiscal: the parameter first, then the field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for IdEmpresaAuditada; only the report's table query uses it, and the chart
    ''' query does not.
    ''' </summary>
    Dim _idEmpresaAuditada As Integer
    Protected Sub InicializarEmpresaAuditada(ByVal IdEmpresaAuditada As Integer)

        Me.ReportParameters("IdEmpresaAuditada").Value = IdEmpresaAuditada
    End Sub
    Public Property IdEmpresaAuditada() As Integer
        Get
            Return _idEmpresaAuditada
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresaAuditada(value)
            _idEmpresaAuditada = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for IdSector; like IdEmpresaAuditada, it filters only the table query.
    ''' </summary>
    Dim _idSector As Integer
    Protected Sub InicializarSector(ByVal IdSector As Integer)

        Me.ReportParameters("IdSector").Value = IdSector
    End Sub
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            InicializarSector(value)
            _idSector = value
        End Set
    End Property
    ''' <summary>
    ''' Resolves the company configuration service through the locator and returns nombreEmpresa
    ''' from the first loaded row. No return type is declared, so the result is typed Object. The id
    ''' must load at least one row, because row 0 is read without a check.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Int32)

        Dim servicio As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dtEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return dtEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Builds a start-end text from the first row of the fiscal year query by joining the
    ''' FechaInicio and FechaFin columns with a hyphen. For example, values A and B give "A-B". The
    ''' year must match at least one row.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria = New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dt As DataSet = dao.ConsultarAnnoFiscal(AnnoFiscal)

        Return dt.Tables(0).Rows(0)("FechaInicio") & "-" & dt.Tables(0).Rows(0)("FechaFin")
    End Function
    ''' <summary>
    ''' Each caption function like this one returns a single string from My.Resources.Idioma, so the
    ''' text follows the resource culture in effect when the function is called.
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
    Public Shared Function EmpresaAuditar() As String
        Return My.Resources.Idioma.EmpresaporAuditar
    End Function
    ''' <summary>
    ''' Returns the Supervisor resource text, not a resource named after the function.
    ''' </summary>
    Public Shared Function Responsables() As String
        Return My.Resources.Idioma.Supervisor
    End Function
    ''' <summary>
    ''' Looks up the audit type through the planning service and returns NombreAuditoria from the
    ''' first row; the id must match at least one row.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim dt As Com.Alvozo.LogicaNegocio.DsTiposAuditoria = servicio.ConsultarTiposAuditoria(IdTipoAuditoria)
        Return dt.TipoAuditoria(0).NombreAuditoria
    End Function
    ''' <summary>
    ''' This parameterless overload returns the Factor caption, which is the same text
    ''' CategoriaRiesgo returns.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria() As String
        Return My.Resources.Idioma.Factor
    End Function
    ''' <summary>
    ''' Returns the planAnualInternoDetallado resource text.
    ''' </summary>
    Public Shared Function ReporteTrabajosAserRevisados() As String
        Return My.Resources.Idioma.planAnualInternoDetallado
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
    Public Shared Function CantidadAuditores() As String
        Return My.Resources.Idioma.CantidadAuditores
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
    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalFactor
    End Function

    ''' <summary>
    ''' Returns the Prioridad resource text.
    ''' </summary>
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function
    Public Shared Function DiasHablilesRequeridos() As String
        Return My.Resources.Idioma.DiasHablilesRequeridos
    End Function
    Public Shared Function DiasCalendarioRequeridos() As String
        Return My.Resources.Idioma.DiasCalendarioRequeridos
    End Function
    Public Shared Function DiasFeriadosNohabiles() As String
        Return My.Resources.Idioma.DiasFeriadosNohabiles
    End Function
    Public Shared Function semanasRequeridas() As String

        Return My.Resources.Idioma.semanasRequeridas

    End Function
    ''' <summary>
    ''' Runs when the report is processed. It fetches the candidate works, refreshes each row's day
    ''' counts, and binds the result to the processing report instance instead of this definition.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the report instance being rendered, and that instance is the object that
        ' must receive the data source.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)


        'Se consultan los datos de las tablas genéricas de los sistemas
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoTrabajo As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud = New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud()


        ' The arguments go in this order: sector, year, company, audited company. All four come
        ' from the backing fields, so the properties must be set before rendering.
        Dim dsDatos As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = daoTrabajo.ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoriadetallado(Me.IdSector, Me.AnnoFiscal, Me.IdEmpresa, Me.IdEmpresaAuditada)
        Dim indice As Integer
        For Each drDatos As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In dsDatos.TblTrabajoAudCandidato
            Dim dsTrabajoAudCand As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = daoTrabajo.ReporteConsultarDatosBasicosTrabajoCandidatoAuditoria(drDatos.idEmpresa, Me.AnnoFiscal, Me.IdEmpresa)
            Dim dsResponsable As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = daoTrabajo.ReporteConsultarresponsablesTrabajoCandidatoAuditoria(drDatos.idEmpresa, Me.AnnoFiscal, Me.IdEmpresa)
            indice = 1
            ' For each row the service returns for this work id, year and company, copies the
            ' duration and calendar days onto the outer row. If several rows come back, the last
            ' one wins. If none come back, the row keeps the values it was loaded with.
            For Each drdias As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In servicio.ConsultarTiemposEstimadosAuditoriaProgramadaexternas(drDatos.idTrabajoAudCandidato, Me.AnnoFiscal, Me.IdEmpresa).TblTrabajoAudCandidato
                drDatos.duracionDias = drdias.duracionDias
                drDatos.diasCalendario = drdias.diasCalendario
            Next
        Next
        ' Merging into an empty DataTable named Table copies the typed table's schema and current
        ' row values, including the overwritten day counts. DataMember is then set to the same
        ' name so the report finds the table.
        Dim dtDatos As DataTable = New DataTable("Table")
        dtDatos.Merge(dsDatos.TblTrabajoAudCandidato)

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtDatos

    End Sub
    ''' <summary>
    ''' Rebuilds the Gantt chart on every render. It clears the series and axis items first, so
    ''' repeated processing does not stack up bars or labels, and then adds one bar per candidate
    ''' work.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()
        Dim serieInicio As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries
        serieInicio.Name = ""
        serieInicio.Type = Telerik.Reporting.Charting.ChartSeriesType.Gantt
        serieInicio.Appearance.BarWidthPercent = 10
        Dim serieFin As Telerik.Reporting.Charting.ChartSeries = New Telerik.Reporting.Charting.ChartSeries
        serieFin.Name = ""
        serieFin.Type = Telerik.Reporting.Charting.ChartSeriesType.Gantt
        Chart1.IntelligentLabelsEnabled = True

        ' The Y values are OLE Automation date numbers, so a zero-based axis would stretch back to
        ' the OADate origin. Turning zero-basing off lets the axis fit the work dates.
        Me.Chart1.PlotArea.YAxis.IsZeroBased = False
        Me.Chart1.PlotArea.YAxis.Appearance.ValueFormat = Telerik.Reporting.Charting.Styles.ChartValueFormat.ShortDate

        Me.Chart1.PlotArea.YAxis.Appearance.CustomFormat = "MMM-dd-yyyy"
        ' With horizontal orientation, the date (Y) axis runs along the bottom. That is why its
        ' labels are rotated and the bottom margin is enlarged later.
        Chart1.SeriesOrientation = Telerik.Reporting.Charting.ChartSeriesOrientation.Horizontal
        Me.Chart1.PlotArea.YAxis.Appearance.LabelAppearance.RotationAngle = 60

        serieInicio.Appearance.LabelAppearance.Visible = False
        serieFin.Appearance.LabelAppearance.Visible = False
        Chart1.PlotArea.XAxis.LayoutMode = Telerik.Reporting.Charting.Styles.ChartAxisLayoutMode.Inside
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        ' This query passes 0 as its first argument and filters only by year and company. Its rows
        ' are therefore not limited by sector or audited company, unlike the table's rows.
        Dim Midataset2 As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = servicio.ConsultarDatosBasicosTrabajoCandidatoAuditoriaProceso(0, AnnoFiscal, Me.IdEmpresa)

        Dim items() As String
        Dim textoFinal As String

        For Each dRow As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato.TblTrabajoAudCandidatoRow In Midataset2.TblTrabajoAudCandidato
            Dim itemInicio As Telerik.Reporting.Charting.ChartSeriesItem = New Telerik.Reporting.Charting.ChartSeriesItem

            ' A Gantt item spans from YValue2 to YValue. The date strings are parsed with the
            ' current culture and converted to OADate doubles to match the date axis.
            itemInicio.YValue2 = DateTime.Parse(dRow.fechaInicio).ToOADate
            itemInicio.YValue = DateTime.Parse(dRow.fechaFin).ToOADate
            Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Text = ""
            serieInicio.Items.Add(itemInicio)
            serieInicio.DataLabelsColumn = dRow.fechaInicio
            serieFin.DataLabelsColumn = dRow.fechaFin


            Dim itemfin As Telerik.Reporting.Charting.ChartSeriesItem = New Telerik.Reporting.Charting.ChartSeriesItem

            itemfin.YValue2 = DateTime.Parse(dRow.fechaFin).ToOADate
            itemfin.YValue = DateTime.Parse(dRow.fechaInicio).ToOADate
            serieFin.Items.Add(itemInicio)
            textoFinal = ""
            items = Microsoft.VisualBasic.Split(dRow.nombreTrabajo, " ")
            For item = 0 To items.Length - 1
                Dim subcadena As String
                If items(item) <> "" Then
                    If item < 4 Then
                        If items(item).Count > 4 Then
                            subcadena = items(item).Remove(4)
                            textoFinal = textoFinal & " " & subcadena

                        End If

                    End If


                End If

            Next
            ' Adds one X-axis item per row, labelled with the work id and added in the same order
            ' as the bars, so each label lines up with its bar.
            Chart1.PlotArea.XAxis.AddItem((dRow.idTrabajoAudCandidato))
        Next
        ' With auto scaling off, the axis shows exactly the items added in the loop.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.ValueFormat = Telerik.Reporting.Charting.Styles.ChartValueFormat.General

        ' Only serieInicio is added to the chart.
        Chart1.Series.Add(serieInicio)
        ' The 30 percent bottom margin leaves room for the date labels rotated by 60 degrees.
        Chart1.PlotArea.Appearance.Dimensions.Margins.Bottom = Telerik.Reporting.Charting.Styles.Unit.Percentage(30)

    End Sub
    ''' <summary>
    ''' Returns the Modulo caption; ModuloDato below returns the ModuloPlaneacionAnual text.
    ''' </summary>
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
    ''' Returns the Licencia caption, a space, and the nombreEmpresa column from the first row of
    ''' the acquired-license query. That query must return at least one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dt As DataSet = dao.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & dt.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
