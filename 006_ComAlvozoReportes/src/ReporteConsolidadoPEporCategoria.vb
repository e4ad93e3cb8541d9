' This Telerik report lists a study's risk categories with their inherent risk, existing
' protection, residual risk and audit findings, draws a bar chart comparing inherent and residual
' risk, and shows the auditor's opinion. IdEstudio and IdEmpresa are stored both in report
' parameters and in fields. Both NeedDataSource handlers read the fields, so both ids must be set
' before the report is processed. The report handler loads the consolidated rows and adds text and
' colors to each row from per-row lookups, then binds the result. The chart handler runs the same
' queries again on its own. The shared functions return localized labels or query the data layer
' on every call.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Partial Public Class ReporteConsolidadoPEporCategoria
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backs IdEstudio and is read by both NeedDataSource handlers; it stays 0 until the property
    ''' is set.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer

    Public Sub New()
        InitializeComponent()
        ' With no data source, Telerik raises NeedDataSource when the report is processed, and the
        ' rows are loaded there.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Keeps the report parameter and the field in step: expressions in the report
            ' definition see the parameter, while the code-behind handlers read the field.
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The key must match a parameter defined in the designer part of this partial class.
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
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object. It loads the whole study and reads
    ''' nombreEstudio from the first TblEstudio row; an id with no study leaves no row 0 to read.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim datosEstudio As DsEstudio
        Dim SistemaGR As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datosEstudio = SistemaGR.CargarEstudio(idEstudio)
        Return datosEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study id, not a company id: the company name is read from the same study row that
    ''' obtenerNombreEstudio uses.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim datosEstudio As DsEstudio
        Dim SistemaGR As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datosEstudio = SistemaGR.CargarEstudio(idEstudio)
        Return datosEstudio.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Each label function like this one reads the Idioma resources, so the text follows the
    ''' resource culture in effect when it is called.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function nombreCategoria() As String
        Return My.Resources.Idioma.CategoriaRiesgo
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
    ''' <summary>
    ''' Returns a localized label, not a company's name; obtenerNombreEmpresa and Licencia give
    ''' actual names.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteConsolidadoPEporcategoria() As String
        Return My.Resources.Idioma.EvaluacionPEporCategoria
    End Function
    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    ''' <summary>
    ''' The averages come from the one row of
    ''' TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo, the study's average over its
    ''' categories, as on the consolidated page. The raw value is printed, but the description is
    ''' looked up with CInt. For example, 2.5 becomes 2 and 3.5 becomes 4, because CInt rounds
    ''' halves to even.
    ''' </summary>
    Public Shared Function PromedioRI(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer) As String
        ' A new DAO and a new query are made on every call, so showing all three averages runs the
        ' totals query three times.
        Dim audDaoConsolidadoProteccionExistente As audDaoConsolidadoProteccionExistente
        audDaoConsolidadoProteccionExistente = New audDaoConsolidadoProteccionExistente
        Dim dsrrConsolidadoRiesgoInherente As DataSet
        dsrrConsolidadoRiesgoInherente = audDaoConsolidadoProteccionExistente.TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio)
        ' The printed number is the raw column value, and the words after " - " come from the
        ' company-specific inherent-risk scale. An empty result table fails at Rows(0).
        Return dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorRiesgoInherente") & " - " & TextopromedioRiesgoinherente(CInt(dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorRiesgoInherente")), idEmpresa)

    End Function

    Public Shared Function PromedioPE(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer) As String
        Dim audDaoConsolidadoProteccionExistente As audDaoConsolidadoProteccionExistente
        audDaoConsolidadoProteccionExistente = New audDaoConsolidadoProteccionExistente
        Dim dsrrConsolidadoRiesgoInherente As DataSet
        dsrrConsolidadoRiesgoInherente = audDaoConsolidadoProteccionExistente.TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio)
        ' Same pattern for valorProteccion; the words come from the lookup that serves both
        ' protection and residual risk, read from its proteccionExistente column.
        Return dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorProteccion") & " - " & TextopromedioproteccionExistente(CInt(dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorProteccion")), idEmpresa)
    End Function

    ''' <summary>
    ''' Takes no company id: the residual description is keyed only by the pair of rounded averages.
    ''' </summary>
    Public Shared Function PromedioRR(ByVal IdEstudio As Integer) As String
        Dim audDaoConsolidadoProteccionExistente As audDaoConsolidadoProteccionExistente
        audDaoConsolidadoProteccionExistente = New audDaoConsolidadoProteccionExistente
        Dim dsrrConsolidadoRiesgoInherente As DataSet
        dsrrConsolidadoRiesgoInherente = audDaoConsolidadoProteccionExistente.TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio)
        ' The number shown is valorriesgoresidual, but its text is looked up from the rounded
        ' inherent and protection averages. For example, inherent 3.5 and protection 2.4 look up
        ' the pair (4, 2), since CInt(2.4) is 2.
        Return dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorriesgoresidual") & " - " & TextopromedioRiesgoresidual(CInt(dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorRiesgoInherente")), CInt(dsrrConsolidadoRiesgoInherente.Tables(0).Rows(0).Item("valorProteccion")))
    End Function

    ''' <summary>
    ''' Only the first returned row is used; a level the company has not defined returns no rows and
    ''' Rows(0) throws.
    ''' </summary>
    Public Shared Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer, ByVal idEmpresa As Integer) As String
        Dim DaoEstudioAmenaza As DaoEstudioAmenaza
        DaoEstudioAmenaza = New DaoEstudioAmenaza

        Dim dsColores As DataSet
        dsColores = DaoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)

        Return dsColores.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString()
    End Function


    ''' <summary>
    ''' Uses the lookup shared with residual risk but reads its proteccionExistente column; the
    ''' first row wins.
    ''' </summary>
    Public Shared Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer, ByVal idEmpresa As Integer) As String
        Dim DaoEstudioAmenaza As DaoEstudioAmenaza
        DaoEstudioAmenaza = New DaoEstudioAmenaza

        Dim dsColores As DataSet
        dsColores = DaoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, idEmpresa)

        Return dsColores.Tables(0).Rows(0).Item("proteccionExistente").ToString()
    End Function


    ''' <summary>
    ''' Converts the pair into the residual-risk text from the first returned row, with no company
    ''' filter.
    ''' </summary>
    Public Shared Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim audDaoConsolidadoProteccionExistente As audDaoConsolidadoProteccionExistente
        audDaoConsolidadoProteccionExistente = New audDaoConsolidadoProteccionExistente
        Dim dsrrConsolidadoProteccionExistente As DataSet
        dsrrConsolidadoProteccionExistente = audDaoConsolidadoProteccionExistente.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return dsrrConsolidadoProteccionExistente.Tables(0).Rows(0).Item("riesgoResidual").ToString()
    End Function

    Public Shared Function OpinionEspecifica() As String
        Return My.Resources.Idioma.OpinionEspecificaCI
    End Function

    ''' <summary>
    ''' The stage and study come from the caller, while the other filters are fixed ("G", three
    ''' zeros, "CR"). The first opinion found is trimmed; an empty result clears the text box
    ''' instead of leaving earlier text.
    ''' </summary>
    Public Sub LlenarDatosOpinion(ByVal Etapa As String, ByVal idEstudio As Integer)
        Dim audDaoOpinionAuditorControlInterno As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        audDaoOpinionAuditorControlInterno = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        Dim dtsOpinion As DataSet
        dtsOpinion = audDaoOpinionAuditorControlInterno.ConsultaropinionControlInterno(Etapa, idEstudio, "G", 0, 0, 0, "CR")
        If dtsOpinion.Tables(0).Rows.Count > 0 Then
            Me.TxtOpinionAuditor.Value = Trim(dtsOpinion.Tables(0).Rows(0).Item("opinion").ToString)
        Else
            Me.TxtOpinionAuditor.Value = ""
        End If
    End Sub

    Protected Sub ReporteConsolidadoPEporCategoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance, and the data must be set on it: the definition's
        ' DataSource stays Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim DataBase As IDataBase
        DataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim audDaoConsolidadoProteccionExistente As audDaoConsolidadoProteccionExistente
        Dim dtsConsolidadoProteccionExistente As DataSet
        audDaoConsolidadoProteccionExistente = New audDaoConsolidadoProteccionExistente
        ' Returns one row per risk category of the study; the rows are changed in place below
        ' before binding.
        dtsConsolidadoProteccionExistente = audDaoConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorCategoriaRiesgo(Me.IdEstudio, "")
        Dim Daoestudio1 As DaoEstudioAmenaza
        Daoestudio1 = New DaoEstudioAmenaza
        For Each dts As DataRow In dtsConsolidadoProteccionExistente.Tables(0).Rows
            Dim dtsConsultarHallazgos As DataSet
            ' One findings query runs per category, plus two scale lookups below, so the database
            ' calls grow with the number of categories.
            dtsConsultarHallazgos = audDaoConsolidadoProteccionExistente.CategoriasConHallazgosAuditoria(Me.IdEstudio, CInt(dts("idCategoriaRiesgo")))
            If (dtsConsultarHallazgos.Tables(0).Rows.Count > 0) Then
                Dim counter4 As Integer = 1
                For Each dtsDos As DataRow In dtsConsultarHallazgos.Tables(0).Rows
                    ' Appends a numbered line per finding to whatever Hallazgo already holds. For
                    ' example, findings 7 and 9 add the lines "1) 7- text " and "2) 9- text ".
                    dts.Item("Hallazgo") = dts.Item("Hallazgo") & vbNewLine & counter4 & ") " & dtsDos.Item("idHallazgo") & "- " & dtsDos.Item("descripcionHallazgo") & " "
                    counter4 = counter4 + 1
                Next
            Else
                ' A category with no findings shows the localized message in place of any query
                ' text.
                dts.Item("Hallazgo") = My.Resources.Idioma.NoHallazgosparaCategorias
            End If
            ' The raw column value is passed, not CInt of it, so how it is matched is left to the
            ' DAO.
            Dim color As DataSet = Daoestudio1.ConsultarColoryTextoRiesgoInherente(dts.Item("valorRiesgoInherente"), Me.IdEmpresa)
            For Each dtColor As DataRow In color.Tables(0).Rows
                ' Builds "value-description", e.g. value 3 with description D gives "3-D". If the
                ' lookup returns several rows, the last one wins; with none, RiesgoInherente and
                ' colorNivel keep their query values.
                dts.Item("RiesgoInherente") = dts.Item("valorRiesgoInherente") & "-" & dtColor.Item("descripcionRiesgoInherente")
                dts.Item("colorNivel") = dtColor.Item("colorNivel")
            Next
            ' Same rule for protection: the last matching row sets proteccionExistente, and no
            ' match leaves it as queried.
            Dim ProteccionExistente As DataSet = Daoestudio1.ConsultarColoryTextoValorProteccionyRiesgoResidual(dts.Item("valorProteccion"), Me.IdEmpresa)
            For Each dtcolorPE As DataRow In ProteccionExistente.Tables(0).Rows
                dts.Item("proteccionExistente") = dtcolorPE.Item("proteccionExistente")
            Next

        Next
        ' Merging into an empty table copies both schema and rows. The name "Table" must match the
        ' DataMember set on the next line.
        Dim table As DataTable = New DataTable("Table")
        table.Merge(dtsConsolidadoProteccionExistente.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = table
        ' The opinion is always read for stage "040405", after the data is bound.
        Me.LlenarDatosOpinion("040405", Me.IdEstudio)
    End Sub

    ''' <summary>
    ''' More label functions follow, each reading one Idioma resource.
    ''' </summary>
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

    Public Shared Function Licencia() As String

        Dim EmpresasRegistro As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim Empresas As DaoEmpresa
        Empresas = New DaoEmpresa
        Dim EmpresaLicencia As DataSet
        EmpresaLicencia = Empresas.LicenciaAdquirida()
        ' Uses the nombreEmpresa of the first row from LicenciaAdquirida, so an empty result fails
        ' here.
        Return My.Resources.Idioma.Licencia & " " & EmpresaLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

    Public Shared Function RIvsRR() As String
        Return My.Resources.Idioma.RIvsRR
    End Function
    Public Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.Riesgo
    End Function


    ''' <summary>
    ''' Runs the consolidated query again rather than using the report's table. Because the color
    ''' lookup below overwrites ColorNivel, the inherent-risk bar colors follow the company scale.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' With one unnamed bar per category in each series, a legend would add no useful text.
        Me.Chart1.Legend.Visible = False
        Dim audDaoConsolidadoProteccionExistente As audDaoConsolidadoProteccionExistente
        audDaoConsolidadoProteccionExistente = New audDaoConsolidadoProteccionExistente

        Dim dsrrConsolidadoProteccionExistente As DataSet
        dsrrConsolidadoProteccionExistente = audDaoConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorCategoriaRiesgo(Me.IdEstudio, "")
        Dim Daoestudio1 As DaoEstudioAmenaza
        Daoestudio1 = New DaoEstudioAmenaza
        For Each dtsUno As DataRow In dsrrConsolidadoProteccionExistente.Tables(0).Rows
            Dim dtsConsultarHallazgos As DataSet
            dtsConsultarHallazgos = audDaoConsolidadoProteccionExistente.CategoriasConHallazgosAuditoria(Me.IdEstudio, CInt(dtsUno("idCategoriaRiesgo")))
            If (dtsConsultarHallazgos.Tables(0).Rows.Count > 0) Then
                Dim counter4 As Integer = 1
                For Each dtsDos As DataRow In dtsConsultarHallazgos.Tables(0).Rows
                    dtsUno.Item("Hallazgo") = dtsUno.Item("Hallazgo") & dtsDos.Item("idHallazgo") & ", "
                    counter4 = counter4 + 1
                Next
            Else
                dtsUno.Item("Hallazgo") = My.Resources.Idioma.NoHallazgosparaCategorias
            End If
            Dim dsColor As DataSet = Daoestudio1.ConsultarColoryTextoRiesgoInherente(dtsUno.Item("valorRiesgoInherente"), Me.IdEmpresa)
            For Each dtColor As DataRow In dsColor.Tables(0).Rows
                dtsUno.Item("RiesgoInherente") = dtsUno.Item("valorRiesgoInherente") & "-" & dtColor.Item("descripcionRiesgoInherente")
                dtsUno.Item("colorNivel") = dtColor.Item("colorNivel")
            Next
            Dim ProteccionExistente As DataSet = Daoestudio1.ConsultarColoryTextoValorProteccionyRiesgoResidual(dtsUno.Item("valorProteccion"), Me.IdEmpresa)
            For Each dtcolorPE As DataRow In ProteccionExistente.Tables(0).Rows
                dtsUno.Item("proteccionExistente") = dtcolorPE.Item("proteccionExistente")
            Next
        Next
        ' Color and ColorSec hold the same four colors, indexed to the Spanish names tested below:
        ' 0 rojo, 1 amarillo, 2 verde, 3 naranja.
        Dim Color(3) As System.Drawing.Color
        Color(0) = System.Drawing.Color.Red
        Color(1) = System.Drawing.Color.Yellow
        Color(2) = System.Drawing.Color.Green
        Color(3) = System.Drawing.Color.Orange

        Dim ColorSec(3) As System.Drawing.Color
        ColorSec(0) = System.Drawing.Color.Red
        ColorSec(1) = System.Drawing.Color.Yellow
        ColorSec(2) = System.Drawing.Color.Green
        ColorSec(3) = System.Drawing.Color.Orange
        Dim serie1 As New Telerik.Reporting.Charting.ChartSeries
        serie1.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        Dim serie2 As New Telerik.Reporting.Charting.ChartSeries
        serie2.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        ' Clearing the series and axis items stops a second processing pass from adding bars and
        ' labels on top of the first.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serie2.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        serie2.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie2.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serie1.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        serie1.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie1.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Inside

        ' Each category adds one inherent bar to serie1, one residual bar to serie2, and one axis
        ' label; category 5 is labelled "RI RR (5)".
        For Each dt As DataRow In dsrrConsolidadoProteccionExistente.Tables(0).Rows
            Dim Item1 As New Telerik.Reporting.Charting.ChartSeriesItem
            ' Names are compared exactly, so any other value leaves the default fill. Rojo sets
            ' only the main color, while the other three also set the second color.
            If (dt.Item("ColorNivel") = "rojo") Then
                Item1.Appearance.FillStyle.MainColor = Color(0)
            End If
            If (dt.Item("ColorNivel") = "amarillo") Then
                Item1.Appearance.FillStyle.MainColor = Color(1)
                Item1.Appearance.FillStyle.SecondColor = ColorSec(1)
            End If
            If (dt.Item("ColorNivel") = "verde") Then
                Item1.Appearance.FillStyle.MainColor = Color(2)
                Item1.Appearance.FillStyle.SecondColor = ColorSec(2)
            End If
            If (dt.Item("ColorNivel") = "naranja") Then
                Item1.Appearance.FillStyle.MainColor = Color(3)
                Item1.Appearance.FillStyle.SecondColor = ColorSec(3)
            End If

            Dim ItemSec1 As New Telerik.Reporting.Charting.ChartSeriesItem
            ' ColorNivelRR comes straight from the query; nothing above rewrites it.
            If (dt.Item("ColorNivelRR") = "rojo") Then
                ItemSec1.Appearance.FillStyle.MainColor = Color(0)
            End If
            If (dt.Item("ColorNivelRR") = "amarillo") Then
                ItemSec1.Appearance.FillStyle.MainColor = Color(1)
                ItemSec1.Appearance.FillStyle.SecondColor = ColorSec(1)
            End If
            If (dt.Item("ColorNivelRR") = "verde") Then
                ItemSec1.Appearance.FillStyle.MainColor = Color(2)
                ItemSec1.Appearance.FillStyle.SecondColor = ColorSec(2)
            End If
            If (dt.Item("ColorNivelRR") = "naranja") Then
                ItemSec1.Appearance.FillStyle.MainColor = Color(3)
                ItemSec1.Appearance.FillStyle.SecondColor = ColorSec(3)
            End If
            ' CDbl throws on a DBNull value, so every category needs both values.
            Item1.YValue = CDbl(dt.Item("valorRiesgoInherente"))
            ItemSec1.YValue = CDbl(dt.Item("valorRiesgoresidual"))
            serie1.AddItem(Item1)
            serie2.AddItem(ItemSec1)
            Me.Chart1.PlotArea.XAxis.AddItem("RI RR (" & dt.Item("idCategoriaRiesgo") & ")")

        Next
        ' With auto-scaling off, the axis keeps exactly the labels added in the loop, one per
        ' category.
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.TopRight
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 2.0F
        Me.Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 0.0F
        Me.Chart1.PlotArea.XAxis.AutoScale = False
        Me.Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Me.Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        ' Adding serie1 first puts the inherent bar before the residual bar in each pair.
        Me.Chart1.Series.Add(serie1)
        Me.Chart1.Series.Add(serie2)

    End Sub

End Class
