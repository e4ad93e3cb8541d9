Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Report of existing protection by department for one study. The detail rows, the footer averages
''' and the chart each run their own queries, so one render hits the database many times per
''' department.
''' </summary>
Public Class ReporteConsolidadoPEporDependencia
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent must run first because it registers the IdEmpresa and IdEstudio report
    ''' parameters, and the property setters below look those parameters up by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so this keeps the detail
        ' handler firing on every render.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Backing field that both NeedDataSource handlers read through Me.IdEstudio. It holds 0 until
    ''' the property is set.
    ''' </summary>
    Private _idEstudio As Integer
    ''' <summary>
    ''' Set this before rendering. The detail and chart queries use whatever value is here when
    ''' Telerik raises their NeedDataSource events.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Designer expressions read Parameters.IdEstudio, not this field, so the report
            ' parameter must be written as well as the backing field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property


    ''' <summary>
    ''' Backing field for the company id. The detail and chart handlers pass it to every description
    ''' and color lookup for each department.
    ''' </summary>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Like IdEstudio, this must be set before rendering, or the lookups run with company 0.
    ''' </summary>
    Public Property IdEmpresa() As Integer

        Get
            Return _idEmpresa
        End Get

        Set(ByVal value As Integer)
            ' PromedioRI and PromedioPE read Parameters.IdEmpresa, while the detail handler reads
            ' Me.IdEmpresa. Both are kept in step here.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set

    End Property

    ''' <summary>
    ''' The name "IdEstudio" must match the parameter added in InitializeComponent, or the header
    ''' and footer expressions read no value.
    ''' </summary>
    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' This writes the parameter that the footer expressions pass to PromedioRI and PromedioPE as
    ''' their second argument.
    ''' </summary>
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Loads the whole study just for its name. A study id with no row makes row 0 fail instead of
    ''' returning an empty name.
    ''' </summary>
    Shared Function obtenerNombreEstudio(idEstudio As Integer)
        Dim DsEstudio As DsEstudio
        Dim objServicioEstudios As ISistemaGestionRiesgosEtapaUno
        ' The service is found by key through LocalizadorServicios and used only to load the study
        ' dataset.
        objServicioEstudios = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        DsEstudio = objServicioEstudios.CargarEstudio(idEstudio)
        ' The header text box calls this with CInt(Parameters.idEstudio), so it uses the report
        ' parameter rather than the _idEstudio field.
        Return DsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study id, not a company id. The company name comes from the same study row as
    ''' obtenerNombreEstudio, loaded again.
    ''' </summary>
    Shared Function obtenerNombreEmpresa(idEstudio As Integer)
        Dim DsEstudio As DsEstudio
        Dim objServicioEstudios As ISistemaGestionRiesgosEtapaUno
        objServicioEstudios = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        DsEstudio = objServicioEstudios.CargarEstudio(idEstudio)
        ' The company shown in the header is taken from the study's row, so it follows the study
        ' and not Parameters.IdEmpresa.
        Return DsEstudio.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' These shared functions are called from designer expressions such as "=Pagina()". Telerik
    ''' only exposes public shared methods that way, so they must stay shared.
    ''' </summary>
    Shared Function Pagina() As String
        ' The page footer expression appends PageNumber directly after this text and adds no
        ' separator of its own.
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Column caption shown above the idArea value in the detail section.
    ''' </summary>
    Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    ''' <summary>
    ''' Column caption shown above nombreArea in the detail section.
    ''' </summary>
    Shared Function nombreDependencia() As String
        Return My.Resources.Idioma.Dependencias
    End Function

    ''' <summary>
    ''' Column caption above the inherent-risk value. It is read from the RiesgoInherente resource.
    ''' </summary>
    Shared Function RiesgoAntesControles() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    ''' <summary>
    ''' Column caption above the protection text that the detail handler writes into
    ''' proteccionExistente.
    ''' </summary>
    Shared Function proteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function
    ''' <summary>
    ''' Column caption above Fields.RiesgoResidual, which is shown exactly as the query returns it.
    ''' </summary>
    Shared Function RiesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function
    ''' <summary>
    ''' Caption shown above the multi-line findings box of each detail row.
    ''' </summary>
    Shared Function Hallazgos() As String
        Return My.Resources.Idioma.Hallazgos
    End Function
    ''' <summary>
    ''' Header label. The designer expression appends ":" to it.
    ''' </summary>
    Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Header label next to the company name, with ":" appended by the expression.
    ''' </summary>
    Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    ''' <summary>
    ''' Supplies the text of the title box. It shares the class name, and the designer calls it as
    ''' "=ReporteConsolidadoPEporDependencia()".
    ''' </summary>
    Shared Function ReporteConsolidadoPEporDependencia() As String
        Return My.Resources.Idioma.EvaluacionPEpordependencia
    End Function

    ''' <summary>
    ''' Caption of the footer average row, placed to the left of the three average boxes.
    ''' </summary>
    Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function


    ''' <summary>
    ''' Reads the one row of TotalPromedioConsolidadoProteccionExistentePorDependencia, the study's
    ''' average over its departments, as the consolidated page's average row does. With no
    ''' departments there is no row, and indexing row 0 fails. A value of 3 prints as "3 - "
    ''' followed by the company's description for 3.
    ''' </summary>
    Shared Function PromedioRI(IdEstudio As Integer, idEmpresa As Integer) As String
        Dim objDao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ' The footer calls PromedioRI, PromedioPE and PromedioRR separately, and each repeats this
        ' query for the same study.
        ds = objDao.TotalPromedioConsolidadoProteccionExistentePorDependencia(IdEstudio)
        ' The column value is converted to Integer on the call. A DBNull there throws rather than
        ' printing blank.
        Return ds.Tables(0).Rows(0)("valorRiesgoInherente") & " - " & TextopromedioRiesgoinherente(ds.Tables(0).Rows(0)("valorRiesgoInherente"), idEmpresa)
    End Function
    ''' <summary>
    ''' Works like PromedioRI but reads valorProteccion. For example, 2 prints as "2 - " followed by
    ''' the protection text the company has for 2.
    ''' </summary>
    Shared Function PromedioPE(IdEstudio As Integer, idEmpresa As Integer) As String
        Dim objDao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = objDao.TotalPromedioConsolidadoProteccionExistentePorDependencia(IdEstudio)
        ' The number and its text both come from row 0, so they always describe the same average
        ' row.
        Return ds.Tables(0).Rows(0)("valorProteccion") & " - " & TextopromedioproteccionExistente(ds.Tables(0).Rows(0)("valorProteccion"), idEmpresa)
    End Function
    ''' <summary>
    ''' Takes no company id. The text after the dash is looked up from the inherent-risk and
    ''' protection values, not from valorriesgoresidual.
    ''' </summary>
    Shared Function PromedioRR(IdEstudio As Integer) As String
        Dim objDao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = objDao.TotalPromedioConsolidadoProteccionExistentePorDependencia(IdEstudio)
        ' For a row with inherent risk 3, protection 2 and residual 4, this prints "4 - " followed
        ' by the text valoresYColoresRiesgoResidual returns for the pair (3, 2).
        Return ds.Tables(0).Rows(0)("valorriesgoresidual") & " - " & TextopromedioRiesgoresidual(ds.Tables(0).Rows(0)("valorRiesgoInherente"), ds.Tables(0).Rows(0)("valorProteccion"))
    End Function

    ''' <summary>
    ''' Returns the description of the first matching row only. An unmatched value leaves no row,
    ''' and row 0 fails.
    ''' </summary>
    Shared Function TextopromedioRiesgoinherente(PromedioRiesgoinherente As Integer, idEmpresa As Integer) As String
        Dim Dao As New DaoEstudioAmenaza
        Dim ds As DataSet

        ' This is the same lookup the detail handler makes per department. When it returns one
        ' row, the footer wording matches the detail wording for the same value.
        ds = Dao.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)

        Return ds.Tables(0).Rows(0)("descripcionRiesgoInherente").ToString
    End Function

    ''' <summary>
    ''' Returns the proteccionExistente text of the first row. A value with no matching row fails on
    ''' row 0.
    ''' </summary>
    Shared Function TextopromedioproteccionExistente(PromedioProteccion As Integer, idEmpresa As Integer) As String
        Dim Dao As New DaoEstudioAmenaza
        Dim ds As DataSet

        ' This is the same lookup the detail handler uses for each department's protection text.
        ds = Dao.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, idEmpresa)

        Return ds.Tables(0).Rows(0)("proteccionExistente").ToString
    End Function
    ''' <summary>
    ''' The residual text is keyed by the pair of inherent-risk and protection values, not by a
    ''' single number. An unmatched pair fails on row 0.
    ''' </summary>
    Shared Function TextopromedioRiesgoresidual(PromedioRiesgoInherente As Integer, PromedioProteccion As Integer) As String
        Dim objDao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = objDao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return ds.Tables(0).Rows(0)("riesgoResidual").ToString
    End Function

    ''' <summary>
    ''' Caption placed directly above TxtOpinionAuditor in the report footer.
    ''' </summary>
    Shared Function OpinionEspecifica() As String
        Return My.Resources.Idioma.OpinionEspecificaCI
    End Function
    ''' <summary>
    ''' Called at the end of the detail NeedDataSource handler. The literal arguments "G", three
    ''' zeros and "AO" are passed to the query unchanged.
    ''' </summary>
    Sub LlenarDatosOpinion(Etapa As String, idEstudio As Integer)
        Dim objdao As New audDaoOpinionAuditorControlInterno
        Dim ds As DataSet
        ' If the query returns several rows, only the first opinion is shown, trimmed.
        ds = objdao.ConsultaropinionControlInterno(Etapa, idEstudio, "G", 0, 0, 0, "AO")

        ' No opinion clears the box rather than keeping a previous render's text.
        If ds.Tables(0).Rows.Count > 0 Then
            'Sección del Auditor
            Me.TxtOpinionAuditor.Value = Trim(ds.Tables(0).Rows(0)("opinion").ToString)
        Else
            'Sección del Auditor
            Me.TxtOpinionAuditor.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Enriches the query rows in place before handing them to the report. Every department costs
    ''' three more queries: findings, inherent-risk text and protection text.
    ''' </summary>
    Protected Sub reporteConsolidadoPEporArea_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' sender is the processing-time report, which is distinct from Me, the definition. The
        ' data source is attached to sender further down.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IDataBase As IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim objDao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        Dim dsHallazgos As DataSet
        Dim hallazgo As Integer
        Dim dsColoryTextoRI As DataSet
        Dim dsColoryTextoRR As DataSet
        Dim tblCopyTableCP As DataTable

        ' Each returned row is one department of the study, keyed by idArea. Its Hallazgo,
        ' RiesgoInherente, colorNivel and proteccionExistente columns are overwritten below.
        ds = objDao.ConsolidadoProteccionExistentePorDependencia(Me.IdEstudio, "")
        Dim Dao As New DaoEstudioAmenaza

        ' Rows are edited in place, so the copy made after this loop carries the enriched values.
        For Each dr As DataRow In ds.Tables(0).Rows
            'opbtiene los hallazgos de cada area
            dsHallazgos = objDao.AreasConHallazgosAuditoria(Me.IdEstudio, CType(dr("idArea"), Integer))

            ' The counter numbers findings within one department and restarts for each row.
            If dsHallazgos.Tables(0).Rows.Count > 0 Then
                hallazgo = 1
                ' Each finding is appended to whatever the query already put in Hallazgo, on its
                ' own line and numbered from 1. For example, finding 12 comes out as "1) 12- "
                ' followed by its description.
                For Each dr1 As DataRow In dsHallazgos.Tables(0).Rows
                    dr("Hallazgo") = dr("Hallazgo") & vbCrLf & hallazgo & ") " & dr1("idHallazgo") & "- " & dr1("descripcionHallazgo") & " "
                    ' With three findings, the lines are prefixed 1), 2) and 3), and the next
                    ' department starts again at 1).
                    hallazgo = hallazgo + 1
                Next
            Else
                ' A department without findings shows the localized message instead of an empty
                ' cell.
                dr("Hallazgo") = My.Resources.Idioma.NoHallazgosparaDependencias
            End If

            'Obtine los colores  los textos de RI
            dsColoryTextoRI = Dao.ConsultarColoryTextoRiesgoInherente(CType(dr("valorRiesgoInherente"), Integer), Me.IdEmpresa)

            ' If the lookup returns several rows, the last one wins. If it returns none,
            ' RiesgoInherente and colorNivel keep the values the query produced.
            For Each dr1 As DataRow In dsColoryTextoRI.Tables(0).Rows
                ' For example, valorRiesgoInherente 3 with description D becomes "3-" then D, with
                ' no spaces around the dash, unlike the footer's " - ".
                dr("RiesgoInherente") = dr("valorRiesgoInherente") & "-" & dr1("descripcionRiesgoInherente")
                dr("colorNivel") = dr1("colorNivel")
            Next

            'obtine el texto de Protección Existente
            dsColoryTextoRR = Dao.ConsultarColoryTextoValorProteccionyRiesgoResidual(CType(dr("valorProteccion"), Integer), Me.IdEmpresa)
            ' The same rule applies to the protection text: the last row wins, and no row leaves
            ' the query value.
            For Each dr1 As DataRow In dsColoryTextoRR.Tables(0).Rows
                ' Unlike RiesgoInherente, the protection cell gets the description alone, without
                ' the numeric value before it.
                dr("proteccionExistente") = dr1("proteccionExistente")
            Next

        Next
        ' The name "Table" must match the DataMember set below. Merge brings over both the schema
        ' and the enriched rows.
        tblCopyTableCP = New DataTable("Table")
        ' The copy is taken after the loop, so any later change to the rows of ds would not reach
        ' the report.
        tblCopyTableCP.Merge(ds.Tables(0))

        ' These are set on the processing instance, so the definition's DataSource stays Nothing
        ' and the next render queries again.
        processingReport.DataMember = "Table"

        ' Detail text boxes bind by column name through Fields.X. Renaming a column in the query
        ' or in the loop above leaves that box empty or failing.
        processingReport.DataSource = tblCopyTableCP

        ' The stage code is passed as is. The opinion is filled only after the detail data has
        ' been built.
        LlenarDatosOpinion("040405", IdEstudio)

    End Sub

    ''' <summary>
    ''' Header label. The expression appends ":" to it.
    ''' </summary>
    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Header value printed next to the Modulo label.
    ''' </summary>
    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Localized label text from the FechaPlan resource.
    ''' </summary>
    Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    ''' <summary>
    ''' Header label for the date box, which formats NOW() as dd/MM/yyyy.
    ''' </summary>
    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Prints the Licencia resource, a space, then nombreEmpresa from the first row of
    ''' LicenciaAdquirida. An empty result fails on row 0.
    ''' </summary>
    Shared Function Licencia() As String
        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa
        ServicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim DaoEmpresa As New DaoEmpresa
        Dim ds As DataSet
        ' The company name comes from the licence query, not from the study or the IdEmpresa
        ' parameter.
        ds = DaoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function

    ''' <summary>
    ''' Caption printed centered under the chart.
    ''' </summary>
    Shared Function RIvsRR() As String
        Return My.Resources.Idioma.RIvsRR
    End Function
    ''' <summary>
    ''' Caption of TextBox3, which is rotated 270 degrees and sits left of the chart as the
    ''' vertical-axis title.
    ''' </summary>
    Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.Riesgo
    End Function
    ''' <summary>
    ''' Re-runs the full query and enrichment rather than sharing the detail handler's rows. Of the
    ''' enriched columns, only colorNivel is read below.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(sender As Object, e As EventArgs) Handles Chart1.NeedDataSource
        ' The legend is hidden because the two series have no names. Bars are identified by the
        ' axis labels added per department instead.
        Me.Chart1.Legend.Visible = False
        Dim objDao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        Dim dsHallazgos As DataSet
        Dim hallazgo As Integer
        Dim dsColoryTextoRI As DataSet
        Dim dsColoryTextoRR As DataSet
        Dim serie11 As Telerik.Reporting.Charting.ChartSeries
        Dim serie12 As Telerik.Reporting.Charting.ChartSeries
        ' The chart queries with the same arguments as the detail handler, so both list the same
        ' departments unless the data changes between the two calls.
        ds = objDao.ConsolidadoProteccionExistentePorDependencia(Me.IdEstudio, "")
        Dim Dao As New DaoEstudioAmenaza

        For Each dr As DataRow In ds.Tables(0).Rows
            'opbtiene los hallazgos de cada area
            dsHallazgos = objDao.AreasConHallazgosAuditoria(Me.IdEstudio, CType(dr("idArea"), Integer))

            If dsHallazgos.Tables(0).Rows.Count > 0 Then
                hallazgo = 1
                For Each dr1 As DataRow In dsHallazgos.Tables(0).Rows
                    dr("Hallazgo") = dr("Hallazgo") & dr1("idHallazgo") & "- "
                    hallazgo = hallazgo + 1
                Next
            Else
                dr("Hallazgo") = My.Resources.Idioma.NoHallazgosparaDependencias
            End If

            'Obtine los colores  los textos de RI
            dsColoryTextoRI = Dao.ConsultarColoryTextoRiesgoInherente(CType(dr("valorRiesgoInherente"), Integer), Me.IdEmpresa)

            ' This is what fills colorNivel, which the color checks below read as ColorNivel.
            ' Departments with no lookup row keep the query's own value.
            For Each dr1 As DataRow In dsColoryTextoRI.Tables(0).Rows
                dr("RiesgoInherente") = dr("valorRiesgoInherente") & "-" & dr1("descripcionRiesgoInherente")
                dr("colorNivel") = dr1("colorNivel")
            Next

            'obtine el texto de Protección Existente
            dsColoryTextoRR = Dao.ConsultarColoryTextoValorProteccionyRiesgoResidual(CType(dr("valorProteccion"), Integer), Me.IdEmpresa)
            For Each dr1 As DataRow In dsColoryTextoRR.Tables(0).Rows
                dr("proteccionExistente") = dr1("proteccionExistente")
            Next

        Next
        ' Both bar series are created fresh on each render.
        serie11 = New Telerik.Reporting.Charting.ChartSeries()
        serie11.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        serie12 = New Telerik.Reporting.Charting.ChartSeries()
        serie12.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        ' Clearing series and axis items first stops a repeated render from adding to the bars and
        ' labels of the previous run.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        ' Residual-risk bars show their value label inside the bar, right-aligned, in black.
        serie12.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        serie12.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie12.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()

        ' Inherent-risk bars get the same label placement as the residual-risk bars.
        serie11.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        serie11.Appearance.TextAppearance.TextProperties.Color = Color.Black
        serie11.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        ' Indexes 0 to 3 pair with "rojo", "amarillo", "verde" and "naranja". Any other ColorNivel
        ' value leaves the bar at the chart's default fill.
        Dim ColoresEspecificos() As System.Drawing.Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}
        ' Supplies SecondColor for yellow, green and orange. The red branch sets only MainColor.
        Dim Series1Colors() As System.Drawing.Color = {Color.Red, Color.Yellow, Color.Green, Color.Orange}

        ' The loop walks the rows in query order, the same order the detail section prints them.
        For Each dr As DataRow In ds.Tables(0).Rows
            Dim item11 As New Telerik.Reporting.Charting.ChartSeriesItem
            ' "ColorNivel" finds the "colorNivel" column written above because DataRow name lookup
            ' ignores case when only one column matches.
            If (dr.Item("ColorNivel") = "rojo") Then
                item11.Appearance.FillStyle.MainColor = ColoresEspecificos(0)
            End If
            If (dr.Item("ColorNivel") = "amarillo") Then
                item11.Appearance.FillStyle.MainColor = ColoresEspecificos(1)
                item11.Appearance.FillStyle.SecondColor = Series1Colors(1)
            End If
            If (dr.Item("ColorNivel") = "verde") Then
                item11.Appearance.FillStyle.MainColor = ColoresEspecificos(2)
                item11.Appearance.FillStyle.SecondColor = Series1Colors(2)
            End If
            If (dr.Item("ColorNivel") = "naranja") Then
                item11.Appearance.FillStyle.MainColor = ColoresEspecificos(3)
                item11.Appearance.FillStyle.SecondColor = Series1Colors(3)
            End If
            ' The residual-risk bar uses the same four-name scheme, keyed by ColorNivelRR.
            Dim item12 As New Telerik.Reporting.Charting.ChartSeriesItem
            ' ColorNivelRR comes straight from the query. Nothing in the loop above sets it.
            If (dr.Item("ColorNivelRR") = "rojo") Then
                item12.Appearance.FillStyle.MainColor = ColoresEspecificos(0)
            End If
            If (dr.Item("ColorNivelRR") = "amarillo") Then
                item12.Appearance.FillStyle.MainColor = ColoresEspecificos(1)
                item12.Appearance.FillStyle.SecondColor = Series1Colors(1)
            End If
            If (dr.Item("ColorNivelRR") = "verde") Then
                item12.Appearance.FillStyle.MainColor = ColoresEspecificos(2)
                item12.Appearance.FillStyle.SecondColor = Series1Colors(2)
            End If
            If (dr.Item("ColorNivelRR") = "naranja") Then
                item12.Appearance.FillStyle.MainColor = ColoresEspecificos(3)
                item12.Appearance.FillStyle.SecondColor = Series1Colors(3)
            End If
            ' Series 11 is inherent risk and series 12 is residual risk. Items are added in row
            ' order, so bar i of each series belongs to the i-th department.
            item11.YValue = dr.Item("valorRiesgoInherente")
            ' The Object values are converted to the item's numeric YValue, so DBNull in either
            ' column throws here.
            item12.YValue = dr.Item("valorRiesgoresidual")

            ' Both items are added in the same iteration, which keeps the two series the same
            ' length and aligned by department.
            serie11.AddItem(item11)
            serie12.AddItem(item12)
            ' One axis label per department covers both bars. For example, area 7 is labelled "RI
            ' RR (7)".
            Me.Chart1.PlotArea.XAxis.AddItem("RI RR (" & dr.Item("idArea") & ")")
        Next

        ' With AutoScale off, the chart uses the labels added above instead of generating numeric
        ' ticks.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right
        ' With Auto off, Y fixes the label row at 2, and rotation 0 keeps labels such as "RI RR
        ' (7)" horizontal.
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.Visible
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black

        ' Series are attached only after every item exists. With no departments both series are
        ' empty, and the plot area shows the empty-series message enabled in InitializeComponent.
        Me.Chart1.Series.Add(serie11)
        Me.Chart1.Series.Add(serie12)

    End Sub

    'Required by the Telerik Reporting Designer
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteConsolidadoPEporDependencia))
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings()
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle()
        Dim Corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins()
        Dim Corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        Me.TextBox26 = New Telerik.Reporting.TextBox()
        Me.TextBox25 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox36 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.Chart1 = New Telerik.Reporting.Chart()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox32 = New Telerik.Reporting.TextBox()
        Me.TxtOpinionAuditor = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(3.0999989509582519R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox14, Me.TextBox13, Me.TextBox12, Me.TextBox11, Me.TextBox9, Me.TextBox20, Me.TextBox21, Me.TextBox22, Me.TextBox23})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.4607024192810059R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8518744111061096R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.19999980926513672R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox5.Value = "=Fields.RiesgoResidual"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.4369540214538574R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.9120041728019714R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox6.Value = "=Fields.ProteccionExistente"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5313289165496826R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8662495613098145R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox7.Value = "=Fields.RiesgoInherente"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.69632887840271R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.7686710357666016R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox14.Value = "=Fields.nombreArea"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.08070389181375504R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5886711478233337R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox13.Value = "=Fields.idArea"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.4731230735778809R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.09145832061767578R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8339579701423645R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.1968749314546585R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox12.Style.Font.Bold = True
        Me.TextBox12.Value = "=RiesgoResidual()"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.4493746757507324R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.09145832061767578R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8995835185050964R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox11.Style.Font.Bold = True
        Me.TextBox11.Value = "=ProteccionExistente()"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5437500476837158R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.09145832061767578R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8662497401237488R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox9.Style.Font.Bold = True
        Me.TextBox9.Value = "=RiesgoAntesControles()"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.70875000953674316R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.09145832061767578R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.7562499046325684R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox20.Style.Font.Bold = True
        Me.TextBox20.Value = "=NombreDependencia()"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.093125022947788239R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.09145832061767578R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.57625001668930054R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox21.Style.Font.Bold = True
        Me.TextBox21.Value = "=Id()"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0807037353515625R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.62999981641769409R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.2192959785461426R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.19687493145465851R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Value = "=Hallazgos()"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.11808713525533676R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.94499969482421875R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.181912899017334R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.19999980926513672R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox23.Value = "=Fields.Hallazgo"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.4191656112670898R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.11000028997659683R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8518744111061096R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.19999980926513672R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox26.Value = "=PromedioRR(Parameters.IdEstudio)"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.4295830726623535R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.11000028997659683R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.91804665327072144R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox25.Value = "=PromedioPE(Parameters.IdEstudio,Parameters.IdEmpresa)"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.53374981880188R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.12041696161031723R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.8662495613098145R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox24.Value = "=PromedioRI(Parameters.IdEstudio,Parameters.IdEmpresa)"
        '
        'TextBox36
        '
        Me.TextBox36.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.7999997138977051R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.20000074803829193R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.8966264724731445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox36.Style.Font.Bold = True
        Me.TextBox36.Value = "=Promedio()"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.62655496597290039R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.923051834106445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.026555137708783149R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.3998003005981445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29990383982658386R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.5000004768371582R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.TextBox18, Me.TextBox1, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox2, Me.TextBox8, Me.TextBox10})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        Me.ReportHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.65704268217086792R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6677248477935791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.242958068847656R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888863325119019R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteConsolidadoPEporDependencia()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7751321792602539R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.StyleName = "PageInfo"
        Me.TextBox18.Value = "=FechaReporte() + "":"""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.7857141494750977R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.36772492527961731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.2734451293945312R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=ModuloDato()"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.4999997615814209R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.36772492527961731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.1731457710266113R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Style.Font.Bold = True
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=Modulo() + "":"""
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.4999997615814209R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.1731457710266113R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.StyleName = "PageInfo"
        Me.TextBox16.Value = "=Auditoria() + "":"""
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.7857141494750977R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.2734451293945312R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Style.Font.Bold = False
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=obtenerNombreEstudio(Cint(Parameters.idEstudio))"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.5052909851074219R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.879898071289062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Value = "=obtenerNombreEmpresa(Cint(Parameters.idEstudio))"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.Font.Bold = True
        Me.TextBox8.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.5052909851074219R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.775132179260254R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(11.000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox3, Me.Chart1, Me.TextBox4, Me.TextBox32, Me.TxtOpinionAuditor, Me.TextBox36, Me.TextBox24, Me.TextBox25, Me.TextBox26})
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'TextBox3
        '
        Me.TextBox3.Angle = 270.0R
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.65704268217086792R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.90000057220458984R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.64699000120162964R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.4000000953674316R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox3.Style.Font.Bold = False
        Me.TextBox3.Style.Font.Italic = False
        Me.TextBox3.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox3.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox3.Value = "=NivelRiesgo()"
        '
        'Chart1
        '
        Me.Chart1.Appearance.Border.Color = System.Drawing.Color.White
        ChartPaddings1.Bottom = CType(resources.GetObject("ChartPaddings1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.Appearance.Dimensions.Paddings = ChartPaddings1
        Me.Chart1.BitmapResolution = 96.0!
        ChartMarginsTitle1.Bottom = CType(resources.GetObject("ChartMarginsTitle1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Left = CType(resources.GetObject("ChartMarginsTitle1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Right = CType(resources.GetObject("ChartMarginsTitle1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMarginsTitle1.Top = CType(resources.GetObject("ChartMarginsTitle1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.ChartTitle.Appearance.Dimensions.Margins = ChartMarginsTitle1
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.3999999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.90000057220458984R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotArea.Appearance.Border.Color = System.Drawing.Color.DarkGray
        Corners1.BottomLeft = Telerik.Reporting.Charting.Styles.CornerType.Round
        Corners1.BottomRight = Telerik.Reporting.Charting.Styles.CornerType.Round
        Corners1.RoundSize = 6
        Corners1.TopLeft = Telerik.Reporting.Charting.Styles.CornerType.Round
        Corners1.TopRight = Telerik.Reporting.Charting.Styles.CornerType.Round
        Me.Chart1.PlotArea.Appearance.Corners = Corners1
        ChartMargins1.Bottom = CType(resources.GetObject("ChartMargins1.Bottom"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Left = CType(resources.GetObject("ChartMargins1.Left"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Right = CType(resources.GetObject("ChartMargins1.Right"), Telerik.Reporting.Charting.Styles.Unit)
        ChartMargins1.Top = CType(resources.GetObject("ChartMargins1.Top"), Telerik.Reporting.Charting.Styles.Unit)
        Me.Chart1.PlotArea.Appearance.Dimensions.Margins = ChartMargins1
        Me.Chart1.PlotArea.Appearance.FillStyle.FillType = Telerik.Reporting.Charting.Styles.FillType.Solid
        Me.Chart1.PlotArea.Appearance.FillStyle.GammaCorrection = False
        Me.Chart1.PlotArea.Appearance.FillStyle.MainColor = System.Drawing.Color.White
        Me.Chart1.PlotArea.Appearance.Position.Auto = False
        Me.Chart1.PlotArea.Appearance.Position.X = 44.08!
        Me.Chart1.PlotArea.Appearance.Position.Y = 13.95!
        Me.Chart1.PlotArea.EmptySeriesMessage.Appearance.Visible = True
        Me.Chart1.PlotArea.EmptySeriesMessage.Visible = True
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.DimGray
        Me.Chart1.PlotArea.XAxis.Appearance.MajorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Border.Width = 2.0!
        Corners2.RoundSize = 4
        Me.Chart1.PlotArea.XAxis.AxisLabel.Appearance.Corners = Corners2
        Me.Chart1.PlotArea.XAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis.Appearance.MajorGridLines.Color = System.Drawing.Color.Black
        Me.Chart1.PlotArea.YAxis.Appearance.MinorGridLines.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.Appearance.MinorTick.Width = 0.0!
        Me.Chart1.PlotArea.YAxis.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.399899959564209R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.3999999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.579894065856934R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.80413275957107544R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox4.Style.Font.Italic = True
        Me.TextBox4.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox4.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox4.Value = "=RIvsRR()"
        '
        'TextBox32
        '
        Me.TextBox32.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2999034821987152R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.4000005722045898R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.857802391052246R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox32.Style.Font.Bold = True
        Me.TextBox32.Value = "=OpinionEspecifica()"
        '
        'TxtOpinionAuditor
        '
        Me.TxtOpinionAuditor.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2999034821987152R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(10.167196273803711R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtOpinionAuditor.Name = "TxtOpinionAuditor"
        Me.TxtOpinionAuditor.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.778437614440918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtOpinionAuditor.Style.Font.Bold = False
        '
        'ReporteConsolidadoPEporDependencia
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1, Me.ReportFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.200000762939453R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Repeated once for each row of the table attached in the detail NeedDataSource handler.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    ''' <summary>
    ''' Title box, filled by the shared function that shares the class name.
    ''' </summary>
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Page-footer box showing the licence line built by Licencia.
    ''' </summary>
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Header box showing the study name, looked up from the IdEstudio parameter.
    ''' </summary>
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Header box showing the company name, which is taken from the study row.
    ''' </summary>
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' WithEvents is what lets the Handles clause attach Chart1_NeedDataSource to this chart.
    ''' </summary>
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Bound to Fields.Hallazgo, which holds the multi-line findings text built in the detail
    ''' handler.
    ''' </summary>
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Footer average for residual risk. It passes only Parameters.IdEstudio.
    ''' </summary>
    Friend WithEvents TextBox26 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Footer average for protection. It passes both report parameters.
    ''' </summary>
    Friend WithEvents TextBox25 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Footer average for inherent risk. It passes both report parameters.
    ''' </summary>
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox36 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox32 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Has no designer Value. LlenarDatosOpinion sets its text during each detail data load.
    ''' </summary>
    Friend WithEvents TxtOpinionAuditor As Telerik.Reporting.TextBox
End Class
