' Builds a Telerik report for one study that lists control objectives per scenario with their
' existing protection and residual risk, and draws a bar chart of residual risk values. Callers
' set IdEmpresa and IdEstudio, whose setters also copy the values into same-named report
' parameters. The report's and the chart's NeedDataSource handlers both read IdEstudio and call
' the same detail query, so IdEstudio must be set before rendering. The Shared functions need no
' instance and return either localized resource text or a single name or description looked up
' through the service and data-access locators.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ReporteConsolidadoPEObjetivosControl
	Inherits Telerik.Reporting.Report
	Public Sub New()
		MyBase.New()
		Me.InitializeComponent()
		' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here lets
		' the handler below supply the data at render time.
		Me.DataSource = Nothing
	End Sub

	Private _idEmpresa As Integer

	Public Property IdEmpresa() As Integer
		Get
			Return _idEmpresa
		End Get
		Set(ByVal Value As Integer)
			' The report parameter is written before the field, so if that write throws,
			' _idEmpresa keeps its previous value.
			InicializarEmpresa(Value)
			_idEmpresa = Value
		End Set
	End Property

	Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
		' Requires a report parameter named "IdEmpresa" to exist in ReportParameters.
		Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
	End Sub

	''' <summary>
	''' No return type is declared, so the result is typed Object. Only the first row of TblEmpresa
	''' is read, and an id with no matching company leaves the table empty, which makes the (0)
	''' index throw.
	''' </summary>
	Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
		Dim configEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

		Dim datosEmpresa As DsEmpresa = configEmpresa.CargarEmpresa(IdEmpresa)
		Return (datosEmpresa.TblEmpresa(0).nombreEmpresa)
	End Function


	Public Shared Function Pagina() As String
		Return My.Resources.Idioma.Pagina
	End Function

	Public Shared Function NombreEmpresa() As String
		Return My.Resources.Idioma.NombreEmpresaShort
	End Function

	Public Shared Function NombreEstudio() As String
		Return My.Resources.Idioma.NombreEstudio
	End Function

	Public Shared Function NombreEstudioCompleto() As String
		Return My.Resources.Idioma.NombreEstudioCompleto
	End Function

	Private _idEstudio As Integer

	Public Property IdEstudio() As Integer
		Get
			Return _idEstudio
		End Get
		Set(ByVal Value As Integer)
			InicializarEstudio(Value)
			_idEstudio = Value
		End Set
	End Property

	''' <summary>
	''' Requires a report parameter named "IdEstudio" to exist in ReportParameters.
	''' </summary>
	Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
		Me.ReportParameters.Item("IdEstudio").Value = IdEstudio
	End Sub

	''' <summary>
	''' Reads only the first row of TblEstudio. An unknown study id leaves it empty and the index
	''' throws.
	''' </summary>
	Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
		Dim configEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
		Dim datosEstudio As DsEstudio
		datosEstudio = configEstudio.CargarEstudio(IdEstudio)

		Return (datosEstudio.TblEstudio(0).nombreEstudio)
	End Function

	Shared Function Id() As String
		Return My.Resources.Idioma.Id
	End Function

	Shared Function ReporteConsolidadoPEObjetivosControl() As String
		Return My.Resources.Idioma.ReporteConsolidadoPEObjetivosControl
	End Function

	Shared Function PromedioEscenario() As String
		Return My.Resources.Idioma.PromedioEscenario
	End Function
	Shared Function ProteccionExistente() As String
		Return My.Resources.Idioma.ProteccionExistente
	End Function
	Shared Function RiesgoResidual() As String
		Return My.Resources.Idioma.RiesgoResidual
	End Function


	''' <summary>
	''' CInt rounds half to even rather than truncating. For example, 2.5 becomes 2, 3.5 becomes 4
	''' and 2.6 becomes 3, and that rounded value is the protection key sent to the query.
	''' </summary>
	Public Shared Function ObtenerDescripcionProteccion(ByVal proteccionExistente As Double, ByVal IdEmpresa As Integer) As String

		Dim daoProteccionExistenteRiesgoResidual As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)

		Dim dsProteccionRiesgo As DsProteccionRiesgo = daoProteccionExistenteRiesgoResidual.ConsultarDatosDeProteccion(IdEmpresa, CInt(proteccionExistente))
		Return dsProteccionRiesgo.TblProtExistenteRiesgoResidual(0).descripcionPE

	End Function

	Public Shared Function ObtenerDescripcionRiesgoResidual(ByVal proteccionExistente As Double, ByVal IdEmpresa As Integer) As String

		Dim daoProteccionExistenteRiesgoResidual As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)

		' Unlike ObtenerDescripcionProteccion, the Double is passed without CInt, so any
		' conversion depends on VB's implicit rules for the DAO parameter. The method returns the
		' residual-risk text descripcionRR instead of descripcionPE.
		Dim dsProteccionRiesgo As DsProteccionRiesgo = daoProteccionExistenteRiesgoResidual.ConsultarDatosDeProteccion(IdEmpresa, proteccionExistente)
		Return dsProteccionRiesgo.TblProtExistenteRiesgoResidual(0).descripcionRR

	End Function

	''' <summary>
	''' Returns the numeric protection value stored for the study/scenario pair, converted to text
	''' with no description lookup.
	''' </summary>
	Public Shared Function ObtenerValorProteccion(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As String
		Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl

		daoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

		Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

		Dim idProteccion As Integer = daoEstudioAmenazaControl.ObtenerValorProteccionEscenarioObjetivo(idEstudio, idEscenario)

		Return idProteccion.ToString()
	End Function

	''' <summary>
	''' Runs two lookups in a chain. The scenario's protection value from the study DAO becomes the
	''' key for the company's protection table, and the first row's descripcionPE is returned.
	''' </summary>
	Public Shared Function ObtenerProteccion(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal IdEmpresa As Integer) As String
		Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl
		Dim daoProteccionExistenteRiesgoResidual As IDaoProteccionExistenteRiesgoResidual
		daoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

		Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

		Dim idProteccion As Integer = daoEstudioAmenazaControl.ObtenerValorProteccionEscenarioObjetivo(idEstudio, idEscenario)

		daoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)

		Dim dsProteccionRiesgo As DsProteccionRiesgo = daoProteccionExistenteRiesgoResidual.ConsultarDatosDeProteccion(IdEmpresa, idProteccion)
		Return dsProteccionRiesgo.TblProtExistenteRiesgoResidual(0).descripcionPE
	End Function

	Public Shared Function RIvsRR() As String
		Return My.Resources.Idioma.RiesgoInherente
	End Function

	Public Shared Function NivelRiesgo() As String
		Return My.Resources.Idioma.Riesgo
	End Function

	''' <summary>
	''' Runs the same two-step lookup as ObtenerProteccion but returns descripcionRR, the
	''' residual-risk text for that protection level.
	''' </summary>
	Public Shared Function ObtenerRiesgoResidual(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal IdEmpresa As Integer) As String
		Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl
		Dim daoProteccionExistenteRiesgoResidual As IDaoProteccionExistenteRiesgoResidual
		daoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

		Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

		Dim idProteccion As Integer = daoEstudioAmenazaControl.ObtenerValorProteccionEscenarioObjetivo(idEstudio, idEscenario)

		daoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)

		Dim dsProteccionRiesgo As DsProteccionRiesgo = daoProteccionExistenteRiesgoResidual.ConsultarDatosDeProteccion(IdEmpresa, idProteccion)
		Return dsProteccionRiesgo.TblProtExistenteRiesgoResidual(0).descripcionRR
	End Function

	''' <summary>
	''' Here sender is the processing instance of the report, so the data is assigned to that
	''' instance and the report definition keeps DataSource Nothing.
	''' </summary>
	Private Sub ReporteConsolidadoPEObjetivosControl_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
		Dim daoEstudioAmenaza As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

		Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
		Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

		Dim tablaReporte As DataTable
		tablaReporte = New DataTable("Table")
		' Merge copies the first table of the detail query into a new table named "Table". The
		' DataMember set below must match that name for the report to bind its rows.
		tablaReporte.Merge(daoEstudioAmenaza.ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource(Me.IdEstudio).Tables(0))
		processingReport.DataMember = "Table"
		processingReport.DataSource = tablaReporte

	End Sub

	Public Shared Function Escenario() As String
		Return My.Resources.Idioma.Escenario
	End Function

	Public Shared Function ObjetivoControl() As String
		Return My.Resources.Idioma.Objetivo
	End Function

	Public Shared Function Auditoria() As String
		Return My.Resources.Idioma.Auditoria
	End Function


	''' <summary>
	''' Performs the same lookup as NombreEstudioActual and returns the first row's nombreEstudio.
	''' It throws when the study id has no row.
	''' </summary>
	Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
		Dim configEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
		Dim datosEstudio As DsEstudio
		datosEstudio = configEstudio.CargarEstudio(idEstudio)

		Return (datosEstudio.TblEstudio(0).nombreEstudio)
	End Function
	Public Shared Function Modulo() As String
		Return My.Resources.Idioma.Modulo
	End Function

	Public Shared Function ModuloDato() As String
		Return My.Resources.Idioma.ModuloAuditoria
	End Function

	Public Shared Function FechaReporte() As String
		Return My.Resources.Idioma.FechaReporte
	End Function

	''' <summary>
	''' Returns the resource licence label, a space, and nombreEmpresa from the first row of the
	''' first table that LicenciaAdquirida returns.
	''' </summary>
	Public Shared Function Licencia() As String
		Dim configEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
		Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
		Dim datosEmpresa As DataSet = daoEmpresa.LicenciaAdquirida()
		Return (My.Resources.Idioma.Licencia & " " & datosEmpresa.Tables(0).Rows(0)("nombreEmpresa"))
	End Function

	Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

		' The series and axis labels are cleared first so that each render rebuilds the chart from
		' scratch instead of adding to items left over from an earlier run. The legend is hidden
		' because only one series is drawn.
		Chart1.Legend.Visible = False
		Chart1.Series.Clear()
		Chart1.PlotArea.XAxis.Items.Clear()


		' Both arrays hold the same colours at each index, so the main and second fill colours
		' match and every bar is drawn in a single solid colour.
		Dim seriesColors() As System.Drawing.Color = {System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Green, System.Drawing.Color.Orange}
		Dim seriesSecondColors() As System.Drawing.Color = {System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Green, System.Drawing.Color.Orange}

		Dim daoEstudioAmenazaControl As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
		' Runs the same detail query as the report's NeedDataSource, keyed only by IdEstudio, so
		' the bars follow the rows the report lists.
		Dim datos As DataSet = daoEstudioAmenazaControl.ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource(Me.IdEstudio)
		Dim daoAmenaza As New AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza


		Dim serie As New Telerik.Reporting.Charting.ChartSeries
		serie.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

		Dim registro As DataRow
		Dim itemEstudio As Telerik.Reporting.Charting.ChartSeriesItem

		' Each row adds one bar and one X-axis label in the same pass, so the nth label stays
		' aligned with the nth bar. A query with no rows yields an empty chart.
		For Each registro In datos.Tables(0).Rows
			itemEstudio = New Telerik.Reporting.Charting.ChartSeriesItem
			' A ColorNivel value outside these four keeps the chart's default fill.
			If registro.Item("ColorNivel") = "rojo" Then
				itemEstudio.Appearance.FillStyle.MainColor = seriesColors(0)
				itemEstudio.Appearance.FillStyle.SecondColor = seriesSecondColors(0)
			End If
			If registro.Item("ColorNivel") = "amarillo" Then
				itemEstudio.Appearance.FillStyle.MainColor = seriesColors(1)
				itemEstudio.Appearance.FillStyle.SecondColor = seriesSecondColors(1)
			End If
			If registro.Item("ColorNivel") = "verde" Then
				itemEstudio.Appearance.FillStyle.MainColor = seriesColors(2)
				itemEstudio.Appearance.FillStyle.SecondColor = seriesSecondColors(2)
			End If
			If registro.Item("ColorNivel") = "naranja" Then
				itemEstudio.Appearance.FillStyle.MainColor = seriesColors(3)
				itemEstudio.Appearance.FillStyle.SecondColor = seriesSecondColors(3)
			End If

			' The bar height is ValorRiesgoResidual converted with CDbl. A DBNull value in that
			' column makes the conversion throw.
			itemEstudio.YValue = CDbl(registro.Item("ValorRiesgoResidual"))
			serie.AddItem(itemEstudio)
			' The label is built from idObjetivo. For example, idObjetivo 7 gives the label "RI
			' (7)".
			Me.Chart1.PlotArea.XAxis.AddItem("RI (" & registro.Item("idObjetivo") & ")")
		Next


		' AutoScale is turned off so the axis shows the labels added in the loop instead of
		' generating its own numeric ticks.
		Me.Chart1.PlotArea.XAxis.AutoScale = False
		Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopLeft
		Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
		' With automatic positioning off, labels are anchored top-left at a fixed Y offset of 2.0
		' and kept horizontal by the zero rotation set next.
		Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0
		Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0
		Chart1.PlotArea.XAxis.AutoScale = False
		Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
		Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
		' The series is attached only after all its items and the axis labels exist, so it is the
		' only series the chart holds.
		Chart1.Series.Add(serie)
	End Sub


End Class
