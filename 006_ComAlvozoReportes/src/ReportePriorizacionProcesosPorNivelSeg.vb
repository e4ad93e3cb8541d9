' Builds a Telerik report of the risk factors and their weights for one audit type, audit job,
' fiscal year and company, and draws those weights as a pie chart. Four public properties keep
' each ID in a private field and copy it into the report parameter of the same name. Both
' NeedDataSource handlers read those fields to call ConsultarFactoresRiesgoPorProcesoPeso, so the
' properties must be set before the report is processed. Shared functions return localized label
' text from the Idioma resources, or look up the company, fiscal period, audit type, job and
' license text from the first row of a query result.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports LogicaNegocio.audPlaneacionAuditoria
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class ReportePriorizacionProcesosPorNivelSeg
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backing fields for the properties below; the two NeedDataSource handlers read them each time
    ''' they run and query the service separately.
    ''' </summary>
    Private _annoFiscal As Integer
    Private _idEmpresa As Integer

    Private _idTipoAuditoria As Integer
    Private _idTrabajoAuditoria As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The setter writes the AnnoFiscal report parameter before it stores the field, so both always
    ''' hold the same value; the getter reads only the field.
    ''' </summary>
    Public Property AnnoFiscal() As Integer
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
        Get
            Return _annoFiscal
        End Get
    End Property
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub
    ''' <summary>
    ''' Same pattern as AnnoFiscal: the parameter is updated first, then the field.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Same pattern, updating the IdTipoAuditoria parameter together with the field.
    ''' </summary>
    Public Property IdTipoAuditoria() As Integer
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
        Get
            Return _idTipoAuditoria
        End Get
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub
    ''' <summary>
    ''' Same pattern, updating the IdTrabajoAuditoria parameter together with the field.
    ''' </summary>
    Public Property IdTrabajoAuditoria() As Integer
        Set(ByVal value As Integer)
            InicializarTrabajoAuditoria(value)
            _idTrabajoAuditoria = value
        End Set
        Get
            Return _idTrabajoAuditoria
        End Get
    End Property
    Protected Sub InicializarTrabajoAuditoria(ByVal IdTrabajoAuditoria As Integer)
        Me.ReportParameters("IdTrabajoAuditoria").Value = IdTrabajoAuditoria
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It takes the name from row 0 of
    ''' TblEmpresa; an ID with no row makes that index throw.
    ''' </summary>
    Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim ConsultaEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsempresa As DsEmpresa = ConsultaEmpresa.CargarEmpresa(IdEmpresa)

        Return dsempresa.TblEmpresa(0).nombreEmpresa

    End Function
    ''' <summary>
    ''' Label functions are Shared, so they need no report instance; each returns the Idioma
    ''' resource text for the current UI culture.
    ''' </summary>
    Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function
    Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Shared Function PuntajeSeguridad() As String
        Return My.Resources.Idioma.PuntajeSeguridad
    End Function
    Shared Function Factores() As String
        Return My.Resources.Idioma.Factor
    End Function
    ''' <summary>
    ''' Joins FechaInicio and FechaFin of the first row with a hyphen, for example start and end
    ''' values become "start-end". The &amp; operator converts each value to text using the current
    ''' culture.
    ''' </summary>
    Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim planeacion As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAnual As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet
        ds = daoPlanAnual.ConsultarAnnoFiscal(AnnoFiscal)
        Return ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Function
    ''' <summary>
    ''' Takes the audit type name from row 0 of the typed TipoAuditoria table; an ID with no
    ''' matching row throws.
    ''' </summary>
    Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Dim consultas As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DsTiposAuditoria
        ds = consultas.ConsultarTiposAuditoria(IdTipoAuditoria)
        Return ds.TipoAuditoria(0).NombreAuditoria
    End Function

    ''' <summary>
    ''' This parameterless overload returns the Factor resource text. It is chosen whenever the
    ''' function is called with no argument.
    ''' </summary>
    Shared Function NombreTipoAuditoria() As String
        Return My.Resources.Idioma.Factor
    End Function
    Shared Function ReportePrioNivelesSeguridad() As String
        Return My.Resources.Idioma.ReportePrioNivelesSeguridadProcesos
    End Function
    Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Shared Function Factor() As String
        Return My.Resources.Idioma.Factor
    End Function
    Shared Function PMP() As String
        Return My.Resources.Idioma.PMP
    End Function
    Shared Function PO() As String
        Return My.Resources.Idioma.PO
    End Function
    Shared Function Peso() As String
        Return My.Resources.Idioma.Peso
    End Function
    Shared Function NivelSeguridad() As String
        Return My.Resources.Idioma.NivelSeguridadReq
    End Function
    Shared Function Ranking() As String
        Return My.Resources.Idioma.Ranking
    End Function
    ''' <summary>
    ''' Queries the job through the DAO directly instead of the service locator and returns the job
    ''' name from row 0.
    ''' </summary>
    Shared Function NombreAplicacion(ByVal IdTrabajoAuditoria As Integer)
        Dim DaoTrabajoAuditoria As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria
        Dim ds As DsTrabajosAuditoria = DaoTrabajoAuditoria.ConsultartrabajosporIdTrabajo(IdTrabajoAuditoria)
        Return ds.TblTrabajosAuditoria(0).NombreTrabajoAuditoria
    End Function

    ''' <summary>
    ''' The sender is the processing instance of the report, so the data source is set on it rather
    ''' than on the report definition.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim plan As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim consultaFactoresPorProceso As DsFactorRiesgoProcesoAuditado = plan.ConsultarFactoresRiesgoPorProcesoPeso(IdTipoAuditoria, IdTrabajoAuditoria, AnnoFiscal, IdEmpresa)
        ' Merge copies the schema and rows of the typed table into a plain table named "Table";
        ' this name has to equal the DataMember set below, or the binding finds no data.
        Dim dtFactoresRiesgoPorProceso As DataTable = New System.Data.DataTable("Table")
        dtFactoresRiesgoPorProceso.Merge(consultaFactoresPorProceso.TblFactorRiesgoProceso)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtFactoresRiesgoPorProceso

    End Sub

    ''' <summary>
    ''' Rebuilds one pie series on each request, using a fresh query.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Appearance.Position.AlignedPosition = Charting.Styles.AlignedPositions.BottomLeft
        Chart1.Legend.Visible = False

        ' A new series
        Dim serie As New Charting.ChartSeries

        ' Clear the series collection and xaxis values
        Chart1.Series.Clear()
        ' Clearing the series and axis first keeps slices and labels from doubling if the handler
        ' runs more than once.
        Chart1.PlotArea.XAxis.Clear()

        ' Sets the paramters for the series
        serie.Name = ""
        serie.Type = Charting.ChartSeriesType.Pie
        serie.Appearance.FillStyle.MainColor = Color.LightBlue
        serie.Appearance.FillStyle.SecondColor = Color.Blue
        serie.Appearance.LabelAppearance.Position.AlignedPosition = Charting.Styles.AlignedPositions.Center
        serie.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' Places item labels inside the slices, centred.
        serie.Appearance.LabelAppearance.LabelLocation = Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        'Obtengo los datos de la consulta para alimentar la serie 
        Dim plan As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim consultaFactoresPorProceso As DsFactorRiesgoProcesoAuditado = plan.ConsultarFactoresRiesgoPorProcesoPeso(IdTipoAuditoria, IdTrabajoAuditoria, AnnoFiscal, IdEmpresa)

        Dim filaFactor As DataRow
        ' Adds one slice per row, in row order: pesofactor gives the size and idFactorRiesgo gives
        ' the matching axis label. An empty result leaves a series with no items.
        For Each filaFactor In consultaFactoresPorProceso.Tables(0).Rows
            serie.AddItem(filaFactor("pesofactor"))
            Chart1.PlotArea.XAxis.AddItem(filaFactor("idFactorRiesgo"))
        Next

        Dim i As Integer = 0

        ' Contains the colors in the chart
        Dim maincolor() As Color = {Color.PaleGreen, Color.LightBlue, Color.LightYellow, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        ' The two arrays hold nine paired colours, so indexes 0 to 8 are valid.
        Dim secondcolor() As Color = {Color.MediumSeaGreen, Color.DodgerBlue, Color.Yellow, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}

        For Each item As Charting.ChartSeriesItem In serie.Items

            ' Resetting after 8 makes the colours cycle. With 11 rows, slices 0 to 8 get colours 0
            ' to 8, slice 9 gets colour 0 and slice 10 gets colour 1.
            If (i > 8) Then
                i = 0
            End If
            item.Appearance.FillStyle.MainColor = maincolor(i)
            item.Appearance.FillStyle.SecondColor = secondcolor(i)
            i = i + 1
        Next
        ' The series is added only after every item has its colours.
        Chart1.Series.Add(serie)
    End Sub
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
    ''' Joins the Licencia resource text, a space and nombreEmpresa from the first row that
    ''' LicenciaAdquirida returns.
    ''' </summary>
    Shared Function Licencia() As String
        Dim ConsultaEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim consultaLicencia As New DaoEmpresa
        Dim dsquery As DataSet = consultaLicencia.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & dsquery.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function


End Class
