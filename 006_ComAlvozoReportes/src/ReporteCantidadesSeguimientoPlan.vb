' Builds a Telerik report that, for one company and fiscal year, lists audit-work rows by
' follow-up state with each row's share of the yearly total, and charts those shares as bars. The
' caller sets IdEmpresa and AnnoFiscal before the report is processed, because both NeedDataSource
' handlers read those backing fields; unset, they stay 0. The table handler and the chart handler
' each load the rows, translate the state codes and compute percentages on their own. The many
' shared functions return localized label text, and a few look up the fiscal period, company name
' and license holder.
Imports Com.Alvozo.LogicaNegocio
Imports System.Data
Imports Telerik.Reporting.Charting.Styles
Imports System.Drawing

Partial Public Class ReporteCantidadesSeguimientoPlan
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Backing field read by both NeedDataSource handlers; the property setter keeps it equal to
    ''' the "AnnoFiscal" report parameter.
    ''' </summary>
    Private _annoFiscal As Integer

    Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so after a set both hold the same
            ' year.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    ''' <summary>
    ''' Pushes the year into the report's "AnnoFiscal" parameter; the parameter must be defined in
    ''' the report for the indexer to find it.
    ''' </summary>
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer

    Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as InicializarAnnoFiscal, for the "IdEmpresa" parameter.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It joins FechaInicio and FechaFin
    ''' from the first row of the first table with a hyphen, e.g. start X and end Y give "X-Y". An
    ''' empty result set makes Rows(0) throw.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim Servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim dao As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dataFecha As DataSet

        Servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        dao = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        dataFecha = dao.ConsultarAnnoFiscal(AnnoFiscal)
        Return dataFecha.Tables(0).Rows(0)("FechaInicio") & "-" & dataFecha.Tables(0).Rows(0)("FechaFin")

    End Function

    ''' <summary>
    ''' Returns nombreEmpresa from the first TblEmpresa row loaded for the id; no row means the
    ''' index fails.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object

        Dim configuracion As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim entidades As LogicaNegocio.DsEmpresa = configuracion.CargarEmpresa(IdEmpresa)
        Return entidades.TblEmpresa(0).nombreEmpresa
    End Function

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

    ''' <summary>
    ''' The function name and the resource key differ: this label comes from
    ''' ReporteCumplimientoPlanInterno.
    ''' </summary>
    Public Shared Function ReportesegAudProg() As String
        Return My.Resources.Idioma.ReporteCumplimientoPlanInterno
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

    ''' <summary>
    ''' Returns the Factor resource, not one named after the function.
    ''' </summary>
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

    ''' <summary>
    ''' Returns the Prioridad resource.
    ''' </summary>
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    ''' <summary>
    ''' Feeds the main report. Rows come from reportecantidadTrabajoAuditoria for the current
    ''' company and year, are edited in place, then copied into a plain table that becomes the data
    ''' source.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim report As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim Servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dataprioridad As LogicaNegocio.DsSeguimiento
        Dim data As DataTable
        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
        dataprioridad = dao.reportecantidadTrabajoAuditoria(IdEmpresa, AnnoFiscal)
        Dim cantidadTatetotal As Integer
        Dim porcentajeAuditorias As Decimal

        For Each prioridad As LogicaNegocio.DsSeguimiento.TblSeguimientoRow In dataprioridad.TblSeguimiento
            ' Each comparison trims the stored code first, so padded values still match. Codes
            ' other than I, E, T, C and A keep their stored text.
            If Trim(prioridad.estado) = "I" Then
                prioridad.estado = My.Resources.Idioma.I
            End If
            If Trim(prioridad.estado) = "E" Then
                prioridad.estado = My.Resources.Idioma.E
            End If
            If Trim(prioridad.estado) = "T" Then
                prioridad.estado = My.Resources.Idioma.T
            End If
            If Trim(prioridad.estado) = "C" Then
                prioridad.estado = My.Resources.Idioma.C
            End If
            If Trim(prioridad.estado) = "A" Then
                prioridad.estado = My.Resources.Idioma.A
            End If

            ' The total is queried again on every row with the same arguments. The share is count
            ' * 100 / total, rounded to two decimals with Math.Round's default to-even rule: 3 of
            ' 8 gives 37.5 and 1 of 3 gives 33.33. A total of zero makes the division or the
            ' Decimal conversion fail.
            cantidadTatetotal = dao.reporteTotalcantidadTrabajoAuditoriainternas(IdEmpresa, AnnoFiscal)
            porcentajeAuditorias = Math.Round(prioridad.cantidadauditorias * 100 / cantidadTatetotal, 2)
            prioridad.porcentajeAuditorias = porcentajeAuditorias

        Next
        ' Merge copies the edited rows into a new table named "Table", and DataMember is set to
        ' that same name so the report binds to it.
        data = New DataTable("Table")
        data.Merge(dataprioridad.TblSeguimiento)
        report.DataMember = "Table"
        report.DataSource = data
    End Sub

    ''' <summary>
    ''' Rebuilds the bar chart from a fresh query. The row loop repeats the main handler's work
    ''' because the two handlers share no data. Series and x-axis items are cleared first so a
    ''' repeated call does not add duplicates.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource

        Chart1.Legend.Appearance.Position.AlignedPosition = CType(512, AlignedPositions)
        Chart1.Legend.Visible = False
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Items.Clear()


        Dim dataSeguimiento As LogicaNegocio.DsSeguimiento


        Dim estadoSeguimiento As New Telerik.Reporting.Charting.ChartSeries
        ' The name is left empty; the legend is hidden anyway.
        estadoSeguimiento.Name = ""
        estadoSeguimiento.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar
        estadoSeguimiento.Appearance.FillStyle.MainColor = Color.LightBlue
        estadoSeguimiento.Appearance.FillStyle.SecondColor = Color.Blue
        estadoSeguimiento.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.Center
        estadoSeguimiento.Appearance.TextAppearance.TextProperties.Color = Color.Black
        estadoSeguimiento.Appearance.LabelAppearance.LabelLocation = StyleSeriesItemLabel.ItemLabelLocation.Inside


        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
        dataSeguimiento = dao.reportecantidadTrabajoAuditoria(IdEmpresa, AnnoFiscal)
        Dim cantidadTatetotal As Integer
        Dim porcentajeAuditorias As Decimal


        ' Same translation and percentage steps as the report handler, so chart values match the
        ' table values.
        For Each prioridad As LogicaNegocio.DsSeguimiento.TblSeguimientoRow In dataSeguimiento.TblSeguimiento
            If Trim(prioridad.estado) = "I" Then
                prioridad.estado = My.Resources.Idioma.I
            End If
            If Trim(prioridad.estado) = "E" Then
                prioridad.estado = My.Resources.Idioma.E
            End If
            If Trim(prioridad.estado) = "T" Then
                prioridad.estado = My.Resources.Idioma.T
            End If
            If Trim(prioridad.estado) = "C" Then
                prioridad.estado = My.Resources.Idioma.C
            End If
            If Trim(prioridad.estado) = "A" Then
                prioridad.estado = My.Resources.Idioma.A
            End If
            cantidadTatetotal = dao.reporteTotalcantidadTrabajoAuditoriainternas(IdEmpresa, AnnoFiscal)
            porcentajeAuditorias = Math.Round(prioridad.cantidadauditorias * 100 / cantidadTatetotal, 2)
            prioridad.porcentajeAuditorias = porcentajeAuditorias
        Next

        ' Each row adds one bar and one x-axis label in the same pass, so bar i lines up with
        ' label i, in table order.
        For Each row As LogicaNegocio.DsSeguimiento.TblSeguimientoRow In dataSeguimiento.TblSeguimiento

            estadoSeguimiento.AddItem(Convert.ToDouble(row.porcentajeAuditorias))
            Chart1.PlotArea.XAxis.AddItem(row.estado)
        Next

        Dim indiceColor As Integer = 0
        ' Both arrays have nine entries (upper bound 8), matching the "> 8" guard below. Resize
        ' both arrays and the guard together.
        Dim theCustomColors As Color() = New Color(8) {Color.PaleGreen, Color.LightYellow, Color.LightBlue, Color.OrangeRed, Color.Plum, Color.Lavender, Color.Beige, Color.GhostWhite, Color.SeaGreen}
        Dim theCustomColors1 As Color() = New Color(8) {Color.MediumSeaGreen, Color.Yellow, Color.DodgerBlue, Color.Orange, Color.Orchid, Color.Gray, Color.Khaki, Color.CadetBlue, Color.LightSeaGreen}


        ' Items 0 to 8 get the paired colors at the same index. The tenth item resets the index,
        ' so the colors cycle from color 0 again.
        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In estadoSeguimiento.Items
            If indiceColor > 8 Then
                indiceColor = 0
            End If
            ' The two arrays are read at the same index, so each bar gets a matched pair of
            ' colors. For example, the eleventh bar gets the second pair, LightYellow and Yellow.
            item.Appearance.FillStyle.MainColor = theCustomColors(indiceColor)
            item.Appearance.FillStyle.SecondColor = theCustomColors1(indiceColor)
            indiceColor = indiceColor + 1
        Next item

        ' Automatic scaling is turned off so the axis keeps the state labels added above. The
        ' labels are then placed by hand: position 5 on Y, rotated by 10.
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = AlignedPositions.None
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.RotationAngle = 10
        Chart1.PlotArea.XAxis.AutoScale = False
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.[True]
        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = Color.Black
        ' The series is added only after all its items and colors are set.
        Chart1.Series.Add(estadoSeguimiento)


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
    ''' Builds the license line: the Licencia resource, a space, and nombreEmpresa from the first
    ''' row of LicenciaAdquirida's first table. If that table has no rows, Rows(0) fails.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim configuracion As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")

    End Function

End Class
