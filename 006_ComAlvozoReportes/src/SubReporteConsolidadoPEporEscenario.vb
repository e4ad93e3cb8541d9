' Builds a Telerik subreport that lists, for each scenario of a study, the consolidated
' existing-protection results and draws a chart comparing inherent and residual risk. A caller
' sets IdEstudio and IdEmpresa, whose setters copy the values into the report parameters; both
' NeedDataSource handlers read the values back from the processing report. Each handler loads the
' consolidated scenario rows and then, row by row, queries audit findings, the inherent-risk text
' and color, and the protection text, writing the results into that row. The report handler binds
' the enriched rows as its data, while the chart handler turns the inherent and residual values
' into two colored series with one axis label per scenario. The shared functions return localized
' caption strings from the Idioma resources.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

Partial Public Class SubReporteConsolidadoPEporEscenario
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Backing values for the two public properties; the report itself reads the matching
    ''' ReportParameters entries, not these fields.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer

    ''' <summary>
    ''' Telerik raises NeedDataSource only when no data source is set, so clearing it here makes the
    ''' handler below supply the data at processing time.
    ''' </summary>
    Public Sub New()
        ' This call is required by the telerik Reporting Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' Clear the data source definition 
        Me.DataSource = Nothing
    End Sub

    'codigo para enviar el parametro al ejecutor 

    Public Property IdEstudio() As Integer

        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so the value the report processes and the
            ' value the getter returns stay the same.
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)

        ' Throws if the report definition has no parameter named "IdEstudio"; the NeedDataSource
        ' handlers read this same name.
        Me.ReportParameters("IdEstudio").Value = IdEstudio

    End Sub

    Public Property IdEmpresa() As Integer

        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)

            Me._idEmpresa = value

        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        ' Feeds the "IdEmpresa" parameter that the handlers pass to the risk-level and protection
        ' lookups.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub

    ''' <summary>
    ''' Declared without a return type, so callers get an Object holding the study name.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim estudio As DsEstudio

        Dim serviciosEmpresa As ISistemaGestionRiesgosEtapaUno = _
            LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)


        estudio = serviciosEmpresa.CargarEstudio(idEstudio)

        ' Takes the name from the first row only; if the study is not found and the table is
        ' empty, indexing row 0 throws.
        Return estudio.TblEstudio(0).nombreEstudio

    End Function

    'codigo para mostrar los sutulos muchos datos

    Public Shared Function TituloPrincipalpasodos() As String

        ' Each of these shared functions returns one resource string from Idioma, so captions
        ' follow the current UI culture and need no report instance.
        Return My.Resources.Idioma.resultadosTablaCIDetallado

    End Function

    Public Shared Function Subtitulo() As String
        Return My.Resources.Idioma.resumenEfectividadCIporEscenario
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

    Public Shared Function ReporteConsolidadoPEporEscenario() As String

        Return My.Resources.Idioma.EvaluacionPEporEscenario

    End Function
    Protected Sub SubReporteConsolidadoPEporEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        ' The sender is the processing-time report, whose parameters hold the values actually in
        ' effect for this run.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim daoconsolidadoproteccionexistente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        ' Returns one row per scenario of the study; the loop below fills in the columns Hallazgo,
        ' RiesgoInherente, colorNivel and proteccionExistente on these same rows.
        Dim datos As System.Data.DataSet = daoconsolidadoproteccionexistente.ConsolidadoProteccionExistentePorEscenario(idEstudio, "")
        Dim daoEstudioAmenaza As New AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza()
        Dim baseDeDatos As AccesoDatos.IDataBase
        baseDeDatos = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim i As Integer
        Dim datosHallazgos, datosInhrente, datosValorProteccion As System.Data.DataSet
        'Inicio Escenario por escenario verificando si tiene hallazgos y sumantoria y la union de los mismos
        For Each fila As System.Data.DataRow In datos.Tables(0).Rows

            ' Fetches the audit findings linked to this scenario, one row per finding.
            datosHallazgos = daoconsolidadoproteccionexistente.EscenariosConHallazgosAuditoria(idEstudio, fila.Item("idEscenario"))


            If datosHallazgos.Tables(0).Rows.Count > 0 Then
                i = 1
                For Each filaHallazgosAuditoria As System.Data.DataRow In datosHallazgos.Tables(0).Rows
                    ' Appends each finding id followed by "- " to whatever Hallazgo already holds.
                    fila.Item("Hallazgo") = fila.Item("Hallazgo") & filaHallazgosAuditoria.Item("idHallazgo") & "- "
                    i = i + 1
                Next

                ' Removes the trailing separator; if Hallazgo starts empty and the ids are 3 and
                ' 7, the text is "3- 7- ", Trim gives "3- 7-" (length 5), and Left keeps 4
                ' characters, leaving "3- 7".
                fila.Item("Hallazgo") = Left(fila.Item("Hallazgo"), Len(Trim(fila.Item("Hallazgo"))) - 1)

            Else
                ' A scenario with no findings gets an empty string instead of keeping its loaded
                ' value.
                fila.Item("Hallazgo") = ""
            End If
            ' Looks up the description and color of the inherent-risk level for this value, using
            ' the company's level scale.
            datosInhrente = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(fila.Item("valorRiesgoInherente"), idEmpresa)
            For Each filaValorRiesgoInherente As System.Data.DataRow In datosInhrente.Tables(0).Rows
                ' The label is the value, a dash and the description; if the lookup returns
                ' several rows the last one wins, and if none, both columns keep their loaded
                ' values.
                fila.Item("RiesgoInherente") = fila.Item("valorRiesgoInherente") & "-" & filaValorRiesgoInherente.Item("descripcionRiesgoInherente")
                fila.Item("colorNivel") = filaValorRiesgoInherente.Item("colorNivel")
            Next
            datosValorProteccion = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(fila.Item("valorProteccion"), idEmpresa)
            For Each filaValorProteccion As System.Data.DataRow In datosValorProteccion.Tables(0).Rows

                ' Only the protection text is copied from this lookup; residual-risk columns come
                ' straight from the consolidated query.
                fila.Item("proteccionExistente") = filaValorProteccion.Item("proteccionExistente")

            Next

        Next
        'FinEscenario por escenario verificando si tiene hallazgos y sumantoria y la union de los mismos

        Dim dt As New System.Data.DataTable("Table")
        ' Merge copies the schema and rows into a table named "Table", which is the name the
        ' DataMember on the next line selects.
        dt.Merge(datos.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    Public Shared Function RIvsRR() As String

        Return My.Resources.Idioma.RIvsRR

    End Function
    Public Shared Function NivelRiesgo() As String

        Return My.Resources.Idioma.Riesgo

    End Function


    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        ' The chart handler receives the processing chart and reaches the study and company
        ' parameters through its owning report.
        Dim processingChart = CType(sender, Telerik.Reporting.Processing.Chart)
        Dim processingReport As Telerik.Reporting.Processing.Report = processingChart.Report

        'Inicio Escenario por escenario verificando si tiene hallazgos y sumantoria y la union de los mismos

        Dim idEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, Telerik.Reporting.Charting.Styles.AlignedPositions)
        Chart1.Legend.Visible = False


        Dim daoconsolidadoproteccionexistente As New AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        ' Runs the same queries as the report handler because the chart builds its own data set;
        ' its Hallazgo text uses a line break and comma separator and is not trimmed.
        Dim datos As System.Data.DataSet = daoconsolidadoproteccionexistente.ConsolidadoProteccionExistentePorEscenario(idEstudio, "")
        Dim daoEstudioAmenaza As New AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza()

        Dim datosHallazgos, datosInhrente, datosValorProteccion As System.Data.DataSet

        For Each fila As System.Data.DataRow In datos.Tables(0).Rows

            datosHallazgos = daoconsolidadoproteccionexistente.EscenariosConHallazgosAuditoria(idEstudio, fila.Item("idEscenario"))
            Dim i As Integer = 1
            For Each filaHallazgosAuditoria As System.Data.DataRow In datosHallazgos.Tables(0).Rows
                fila.Item("Hallazgo") = fila.Item("Hallazgo") & filaHallazgosAuditoria.Item("idHallazgo") & vbNewLine & ", "
                i = i + 1
            Next
            datosInhrente = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(fila.Item("valorRiesgoInherente"), idEmpresa)
            For Each filaValorRiesgoInherente As System.Data.DataRow In datosInhrente.Tables(0).Rows
                fila.Item("RiesgoInherente") = fila.Item("valorRiesgoInherente") & "-" & filaValorRiesgoInherente.Item("descripcionRiesgoInherente")
                fila.Item("colorNivel") = filaValorRiesgoInherente.Item("colorNivel")

            Next
            datosValorProteccion = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(fila.Item("valorProteccion"), idEmpresa)
            For Each filaValorProteccion As System.Data.DataRow In datosValorProteccion.Tables(0).Rows
                fila.Item("proteccionExistente") = filaValorProteccion.Item("proteccionExistente")

            Next

        Next
        'FinEscenario por escenario verificando si tiene hallazgos y sumantoria y la union de los mismos

        Dim serie As New Telerik.Reporting.Charting.ChartSeries()
        ' Two parallel series are built: serie for inherent risk and serie2 for residual risk,
        ' each with black label text.
        serie.Type = CType(1, Telerik.Reporting.Charting.ChartSeriesType)
        ' Clearing the design-time series and axis items keeps repeated processing from stacking
        ' bars and labels on top of earlier ones.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        serie.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        serie.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie.Appearance.LabelAppearance.LabelLocation = CType(0, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)

        Dim serie2 As New Telerik.Reporting.Charting.ChartSeries()
        serie2.Type = CType(1, Telerik.Reporting.Charting.ChartSeriesType)
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        serie2.Appearance.LabelAppearance.Position.AlignedPosition = CType(32, Telerik.Reporting.Charting.Styles.AlignedPositions)
        serie2.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie2.Appearance.LabelAppearance.LabelLocation = CType(0, Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation)

        ' Maps the level names from the data to fill colors by index: rojo to red, amarillo to
        ' yellow, verde to green, naranja to orange; both arrays give a solid fill.
        Dim ColorCategoria() As System.Drawing.Color = {System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Green, System.Drawing.Color.Orange}
        Dim ColorCategoriaAux() As System.Drawing.Color = {System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Green, System.Drawing.Color.Orange}

        For Each fila As System.Data.DataRow In datos.Tables(0).Rows
            Dim auditoria As New Telerik.Reporting.Charting.ChartSeriesItem()
            ' DataTable column names match case-insensitively here, so "ColorNivel" reads the
            ' colorNivel value set from the inherent-risk lookup; any other level name leaves the
            ' default fill.
            If fila.Item("ColorNivel") = "rojo" Then
                auditoria.Appearance.FillStyle.MainColor = ColorCategoria(0)
                auditoria.Appearance.FillStyle.SecondColor = ColorCategoriaAux(0)
            End If
            If fila.Item("ColorNivel") = "amarillo" Then
                auditoria.Appearance.FillStyle.MainColor = ColorCategoria(1)
                auditoria.Appearance.FillStyle.SecondColor = ColorCategoriaAux(1)
            End If
            If fila.Item("ColorNivel") = "verde" Then
                auditoria.Appearance.FillStyle.MainColor = ColorCategoria(2)
                auditoria.Appearance.FillStyle.SecondColor = ColorCategoriaAux(2)
            End If
            If fila.Item("ColorNivel") = "naranja" Then
                auditoria.Appearance.FillStyle.MainColor = ColorCategoria(3)
                auditoria.Appearance.FillStyle.SecondColor = ColorCategoriaAux(3)
            End If
            Dim dynamic As New Telerik.Reporting.Charting.ChartSeriesItem()
            ' ColorNivelRR is not set by the loop above, so the residual bar's color comes
            ' directly from the consolidated query.
            If fila.Item("ColorNivelRR") = "rojo" Then
                dynamic.Appearance.FillStyle.MainColor = ColorCategoria(0)
                dynamic.Appearance.FillStyle.SecondColor = ColorCategoriaAux(0)
            End If
            If fila.Item("ColorNivelRR") = "amarillo" Then
                dynamic.Appearance.FillStyle.MainColor = ColorCategoria(1)
                dynamic.Appearance.FillStyle.SecondColor = ColorCategoriaAux(1)
            End If
            If fila.Item("ColorNivelRR") = "verde" Then
                dynamic.Appearance.FillStyle.MainColor = ColorCategoria(2)
                dynamic.Appearance.FillStyle.SecondColor = ColorCategoriaAux(2)
            End If
            If fila.Item("ColorNivelRR") = "naranja" Then
                dynamic.Appearance.FillStyle.MainColor = ColorCategoria(3)
                dynamic.Appearance.FillStyle.SecondColor = ColorCategoriaAux(3)
            End If
            ' Each scenario yields one inherent bar and one residual bar; the values are converted
            ' implicitly, so a null value would fail here.
            auditoria.YValue = fila.Item("valorRiesgoInherente")
            dynamic.YValue = fila.Item("valorRiesgoresidual")

            serie.AddItem(auditoria)
            serie2.AddItem((dynamic))
            ' Axis items are added in the same order as the series items, so each label lines up
            ' with its pair of bars; scenario 4 gets "RI RR (4)".
            Me.Chart1.PlotArea.XAxis.AddItem("RI RR (" & fila.Item("idEscenario") & ")")
        Next
        ' With AutoScale off, the axis keeps the labels added above instead of generating its own
        ' numeric ones.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.None
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black

        ' The series are added after the loop, so both hold one item per scenario, in row order.
        Me.Chart1.Series.Add(serie)
        Me.Chart1.Series.Add(serie2)
    End Sub


End Class
