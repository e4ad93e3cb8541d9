' Builds a report that consolidates, per risk scenario of one study, the inherent risk, the
' existing protection, the residual risk and the audit findings, plus a chart comparing inherent
' and residual risk. The IdEstudio and IdEmpresa properties must be set before rendering, because
' both NeedDataSource handlers read them to run their queries and lookups. The report handler
' annotates each scenario row with numbered findings and with descriptive texts and colors looked
' up per company, then binds the rows and fills the auditor's opinion box. The chart handler
' repeats the same queries and builds two stacked bar series from the rows. The shared functions
' return localized labels and the study-wide averages with their descriptions.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.reporteEtapaUno
Imports Com.Alvozo.AccesoDatosImpl.reporteEtapaUno
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatos

Partial Public Class ReporteConsolidadoPEporEscenario
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' The data source is cleared so that Telerik raises NeedDataSource at render time, which
        ' is where the rows are actually loaded.
        Me.DataSource = Nothing
    End Sub

    'Implementación de la propiedad IdEstudio
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the backing field, so the parameter and the
            ' property hold the same study id once the setter returns.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The company id is pushed into the "IdEmpresa" report parameter and also kept in the
            ' field, which the data handlers pass to the color and text lookups.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' There is no declared return type, so the name comes back as Object, read from the first row
    ''' of the loaded study; a study with no row raises an exception instead of returning a value.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        'Esta función funciona para obtener el nombre del estudio 
        Dim sge As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio( _
  LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = sge.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' The parameter is a study id, not a company id: the company name is taken from the same study
    ''' row that obtenerNombreEstudio reads.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        'Esta función funciona para obtener el nombre  de la empresa
        Dim sge As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio( _
LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = sge.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function

    'Funcion para Obtener las traducciones
    Public Shared Function Pagina() As String
        ' These shared functions return strings from the Idioma resources, so the labels follow
        ' the resource culture in effect when they are called.
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function nombreEscenario() As String
        Return My.Resources.Idioma.Escenario
    End Function
    Public Shared Function RiesgoAntesControles() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function proteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function
    Public Shared Function RiesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function
    Public Shared Function Hallazgos() As String
        Return My.Resources.Idioma.Hallazgos
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function f() As String
        Return My.Resources.Idioma.EvaluacionPEporEscenario
    End Function
    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function
    ''' <summary>
    ''' Reads the one row of TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo, the
    ''' study's average over its scenarios, as the consolidated page's average row does. The Object
    ''' passed to an Integer parameter is converted with VB rounding to even, so 2.5 becomes 2 and
    ''' 3.5 becomes 4 before the descriptive text is looked up.
    ''' </summary>
    Public Shared Function PromedioRI(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer) As String

        Dim cls As audDaoConsolidadoProteccionExistente
        cls = New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = cls.TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(IdEstudio)
        ' The text has the form value, " - ", description; for example, an average of 3 gives "3 -
        ' " followed by the first description returned for 3 and this company. An empty average
        ' result raises an exception.
        Return ds.Tables(0).Rows(0)("valorRiesgoInherente") & " - " & TextopromedioRiesgoinherente(ds.Tables(0).Rows(0)("valorRiesgoInherente"), idEmpresa)

    End Function
    ''' <summary>
    ''' Each call reruns the aggregate query; the protection average and its description come from
    ''' the same first row.
    ''' </summary>
    Public Shared Function PromedioPE(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer) As String

        Dim cls As audDaoConsolidadoProteccionExistente
        cls = New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = cls.TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(IdEstudio)
        Return ds.Tables(0).Rows(0)("valorProteccion") & " - " & TextopromedioproteccionExistente(ds.Tables(0).Rows(0)("valorProteccion"), idEmpresa)
    End Function
    Public Shared Function PromedioRR(ByVal IdEstudio As Integer) As String
        Dim cls As audDaoConsolidadoProteccionExistente
        cls = New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = cls.TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(IdEstudio)
        ' The number shown is the residual average, but its description is looked up from the
        ' inherent and protection averages, both converted to Integer, through
        ' valoresYColoresRiesgoResidual.
        Return ds.Tables(0).Rows(0)("valorriesgoresidual") & " - " & TextopromedioRiesgoresidual(ds.Tables(0).Rows(0)("valorRiesgoInherente"), ds.Tables(0).Rows(0)("valorProteccion"))

    End Function

    Public Shared Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer, ByVal idEmpresa As Integer) As String
        Dim cls As DaoEstudioAmenaza
        cls = New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = cls.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)
        ' Only the first returned row is used, and ToString turns a database null into an empty
        ' string.
        Return ds.Tables(0).Rows(0)("descripcionRiesgoInherente").ToString()
    End Function

    Public Shared Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer, ByVal idEmpresa As Integer) As String
        Dim cls As DaoEstudioAmenaza
        cls = New DaoEstudioAmenaza
        Dim ds As DataSet
        ' The same lookup that feeds the protection column of the detail rows, so an average and a
        ' single scenario with the same value show the same text.
        ds = cls.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, idEmpresa)
        Return ds.Tables(0).Rows(0)("proteccionExistente").ToString()
    End Function
    'Texto de riego del promedio 
    Public Shared Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim cls As audDaoConsolidadoProteccionExistente
        cls = New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = cls.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0)("riesgoResidual").ToString()
    End Function
    Public Shared Function OpinionEspecifica() As String
        Return My.Resources.Idioma.OpinionEspecificaCI
    End Function

    ''' <summary>
    ''' The opinion query takes the stage code and study together with the fixed arguments "G",
    ''' three zeros and "ER"; only the first row's opinion is shown, trimmed, and an empty result
    ''' leaves the text box blank.
    ''' </summary>
    Public Sub LlenarDatosOpinion(ByVal Etapa As String, ByVal idEstudio As Integer)
        Dim Opinion As audDaoOpinionAuditorControlInterno
        Opinion = New audDaoOpinionAuditorControlInterno

        Dim ds As DataSet
        ds = Opinion.ConsultaropinionControlInterno(Etapa, idEstudio, "G", 0, 0, 0, "ER")
        If ds.Tables(0).Rows.Count > 0 Then
            Me.TxtOpinionAuditor.Value = Trim(ds.Tables(0).Rows(0)("opinion").ToString)
        Else
            Me.TxtOpinionAuditor.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' The handler enriches the rows of the per-scenario consolidation in place and binds them to
    ''' the processing report, not to this definition.
    ''' </summary>
    Protected Sub reporteConsolidadoPEporEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim cls As audDaoConsolidadoProteccionExistente
        cls = New audDaoConsolidadoProteccionExistente()
        Dim ds As DataSet
        ds = cls.ConsolidadoProteccionExistentePorEscenario(Me.IdEstudio, "")

        Dim cls2 As DaoEstudioAmenaza
        cls2 = New DaoEstudioAmenaza

        Dim ds2 As DataSet
        Dim ds3 As DataSet
        Dim ds4 As DataSet

        ' The sender is the processing instance being rendered, and its DataSource is the one that
        ' must be set for this render.
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim _DB As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim drow As DataRow
        For Each drow In ds.Tables(0).Rows
            ' One findings query runs per scenario row, so the number of queries grows with the
            ' number of scenarios.
            ds4 = cls.EscenariosConHallazgosAuditoria(IdEstudio, drow("idEscenario"))
            If ds4.Tables(0).Rows.Count > 0 Then
                Dim numeroHallazgo As Integer = 1
                Dim drow3 As DataRow
                For Each drow3 In ds4.Tables(0).Rows
                    ' Each finding adds a line break, its ordinal, its id and its description plus
                    ' a trailing space; scenario findings 7 and 9 give lines "1) 7- ..." and "2)
                    ' 9- ...".
                    drow("Hallazgo") = drow("Hallazgo") & vbCrLf & numeroHallazgo & ") " & drow3("idHallazgo") & "- " & drow3("descripcionHallazgo") & " "
                    numeroHallazgo = numeroHallazgo + 1
                Next
                ' Dropping the last character removes the trailing space left by the final
                ' finding.
                drow("Hallazgo") = Left(drow("Hallazgo"), Len(drow("Hallazgo")) - 1)
            Else
                drow("Hallazgo") = My.Resources.Idioma.NoHallazgosparaEscenarios
            End If

            'Obtener el color del Riesgo inherente y su valor.
            ds3 = cls2.ConsultarColoryTextoRiesgoInherente(drow("valorRiesgoInherente"), Me.IdEmpresa)
            Dim drow2 As DataRow
            ' If several rows come back the last one wins; if none come back, RiesgoInherente and
            ' colorNivel keep whatever the consolidation query returned.
            For Each drow2 In ds3.Tables(0).Rows
                drow("RiesgoInherente") = drow("valorRiesgoInherente") & "-" & drow2("descripcionRiesgoInherente")
                drow("colorNivel") = drow2("colorNivel")
            Next

            ' Only the protection text is copied from this lookup; the colors and residual values
            ' stay as the consolidation query gave them.
            ds2 = cls2.ConsultarColoryTextoValorProteccionyRiesgoResidual(drow("valorProteccion"), Me.IdEmpresa)

            For Each drow2 In ds2.Tables(0).Rows
                drow("proteccionExistente") = drow2("proteccionExistente")
            Next
        Next

        ' Merging into a new table named "Table" makes the data match the DataMember set next,
        ' whatever name the source table has.
        Dim tabla As DataTable = New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla

        ' The opinion text box is filled while the data is being supplied, for the fixed stage
        ' code "040405".
        LlenarDatosOpinion("040405", Me.IdEstudio)
    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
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
    ''' The license holder is the first row returned by LicenciaAdquirida, prefixed with the
    ''' localized word for license.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim srv As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio( _
LocalizadorServicios.ConfiguracionEmpresa)

        Dim dao As New DaoEmpresa()
        Dim ds As DataSet

        'Obtener empresa dueña de la licencia
        ds = dao.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
    Public Shared Function RIvsRR() As String
        Return My.Resources.Idioma.RIvsRR
    End Function
    Public Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.Riesgo
    End Function
    ''' <summary>
    ''' The chart loads its own copy of the consolidation instead of sharing the report handler's
    ''' rows, so both handlers run the same queries.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' With two unnamed series, a legend would add nothing, so it is hidden.
        Me.Chart1.Legend.Visible = False

        Dim cls As audDaoConsolidadoProteccionExistente
        cls = New audDaoConsolidadoProteccionExistente()
        Dim ds As DataSet
        ds = cls.ConsolidadoProteccionExistentePorEscenario(Me.IdEstudio, "")

        Dim cls2 As DaoEstudioAmenaza
        cls2 = New DaoEstudioAmenaza

        Dim ds2 As DataSet
        Dim ds3 As DataSet
        Dim ds4 As DataSet

        Dim drow As DataRow
        For Each drow In ds.Tables(0).Rows
            'Obtener Hallazgos
            ds4 = cls.EscenariosConHallazgosAuditoria(IdEstudio, drow("idEscenario"))
            Dim numeroHallazgo As Integer = 1
            Dim drow3 As DataRow
            For Each drow3 In ds4.Tables(0).Rows
                ' Here findings are joined as id, line break and ", ", with no numbering and no
                ' trimming.
                drow("Hallazgo") = drow("Hallazgo") & drow3("idHallazgo") & vbCrLf & ", "
                numeroHallazgo = numeroHallazgo + 1
            Next
            'Obtener el color del Riesgo inherente y su valor.
            ds3 = cls2.ConsultarColoryTextoRiesgoInherente(drow("valorRiesgoInherente"), Me.IdEmpresa)
            Dim drow2 As DataRow
            ' This overwrites colorNivel, which later decides the fill color of each inherent-risk
            ' bar.
            For Each drow2 In ds3.Tables(0).Rows
                drow("RiesgoInherente") = drow("valorRiesgoInherente") & "-" & drow2("descripcionRiesgoInherente")
                drow("colorNivel") = drow2("colorNivel")
            Next

            ds2 = cls2.ConsultarColoryTextoValorProteccionyRiesgoResidual(drow("valorProteccion"), Me.IdEmpresa)

            For Each drow2 In ds2.Tables(0).Rows
                drow("proteccionExistente") = drow2("proteccionExistente")
            Next
        Next
        Dim chartSeries1 As ChartSeries = New ChartSeries()
        chartSeries1.Type = ChartSeriesType.StackedBar
        ' Series and axis items are cleared before new ones are added, so rendering again does not
        ' stack old bars and labels.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        ' Set point lables.
        chartSeries1.Appearance.LabelAppearance.Position.AlignedPosition = Styles.AlignedPositions.Center
        chartSeries1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        chartSeries1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        Dim chartSeries2 As ChartSeries = New ChartSeries()
        chartSeries2.Type = ChartSeriesType.StackedBar
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        chartSeries2.Appearance.LabelAppearance.Position.AlignedPosition = Styles.AlignedPositions.Center
        chartSeries2.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        chartSeries2.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        ' Both arrays hold the same colors, so main and second fill colors match; index 0 is red
        ' for "rojo", 1 yellow for "amarillo", 2 green for "verde", 3 orange for "naranja".
        Dim ColorRR As System.Drawing.Color() = {System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Green, System.Drawing.Color.Orange}
        Dim ColorRI As System.Drawing.Color() = {System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Green, System.Drawing.Color.Orange}


        For Each drow In ds.Tables(0).Rows
            Dim item As New ChartSeriesItem
            ' An unrecognized color name leaves the item with the default fill.
            If drow("ColorNivel") = "rojo" Then
                item.Appearance.FillStyle.MainColor = ColorRR(0)
                item.Appearance.FillStyle.SecondColor = ColorRI(0)

            End If
            If drow("ColorNivel") = "amarillo" Then
                item.Appearance.FillStyle.MainColor = ColorRR(1)
                item.Appearance.FillStyle.SecondColor = ColorRI(1)
            End If
            If drow("ColorNivel") = "verde" Then
                item.Appearance.FillStyle.MainColor = ColorRR(2)
                item.Appearance.FillStyle.SecondColor = ColorRI(2)
            End If
            If drow("ColorNivel") = "naranja" Then
                item.Appearance.FillStyle.MainColor = ColorRR(3)
                item.Appearance.FillStyle.SecondColor = ColorRI(3)
            End If

            Dim item2 As New ChartSeriesItem

            ' The residual bar is colored from ColorNivelRR, a column taken directly from the
            ' consolidation query and not set by the lookups above.
            If drow("ColorNivelRR") = "rojo" Then
                item2.Appearance.FillStyle.MainColor = ColorRR(0)
                item2.Appearance.FillStyle.SecondColor = ColorRI(0)
            End If
            If drow("ColorNivelRR") = "amarillo" Then
                item2.Appearance.FillStyle.MainColor = ColorRR(1)
                item2.Appearance.FillStyle.SecondColor = ColorRI(1)
            End If
            If drow("ColorNivelRR") = "verde" Then
                item2.Appearance.FillStyle.MainColor = ColorRR(2)
                item2.Appearance.FillStyle.SecondColor = ColorRI(2)
            End If
            If drow("ColorNivelRR") = "naranja" Then
                item2.Appearance.FillStyle.MainColor = ColorRR(3)
                item2.Appearance.FillStyle.SecondColor = ColorRI(3)
            End If
            ' Both items belong to stacked bar series, so for each scenario the residual segment
            ' sits on top of the inherent one; inherent 12 and residual 6 give a bar 18 high in
            ' two colors.
            item.YValue = drow("valorRiesgoInherente")
            item2.YValue = drow("valorRiesgoresidual")
            chartSeries1.AddItem(item)
            chartSeries2.AddItem(item2)
            ' One axis label is added per row in the same order as the items, so scenario 3 shows
            ' "RI RR (3)" beneath its bar.
            Me.Chart1.PlotArea.XAxis.AddItem("RI RR (" & drow("idEscenario") & ")")
        Next
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        ' Automatic label placement is turned off so the fixed offset of 2 below takes effect.
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black

        ' The inherent series is added first, so it forms the lower segment of each stack.
        Me.Chart1.Series.Add(chartSeries1)
        Me.Chart1.Series.Add(chartSeries2)

    End Sub
End Class
