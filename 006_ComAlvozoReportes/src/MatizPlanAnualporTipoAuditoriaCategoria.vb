' Drives a Telerik report that shows, for one fiscal year, company and audit type, the
' plan-history totals per risk category, both as a table and as a pie chart. Callers set
' AnnoFiscal, IdEmpresa and IdTipoAuditoria before rendering. Each setter copies its value into
' the report parameter of the same name, and both data-source handlers read these properties to
' query the history DAO. The report's NeedDataSource handler gives every row the grand total of
' the total column. The chart's handler turns that grand total into each row's whole-number
' percentage share. The remaining shared functions return localized captions from the resources or
' look up display names from the first row of a lookup result.
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria


Partial Public Class MatizPlanAnualporTipoAuditoriaCategoria
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Backing field for AnnoFiscal. Both data-source handlers read it through the property when
    ''' they query the history data.
    ''' </summary>
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so both hold the same fiscal year
            ' once the setter returns. IdEmpresa and IdTipoAuditoria follow the same pattern.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' Builds the plan period text by joining the first row's FechaInicio and FechaFin with a
    ''' hyphen. Rows(0) is read without a check, so the DAO must return at least one row for the
    ''' given year.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)

        Dim serviciosAnnoFiscal As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = DirectCast(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria), Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim daoAnnoFiscal As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria = New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria()
        Dim dsAnnoFiscal As DataSet
        dsAnnoFiscal = daoAnnoFiscal.ConsultarAnnoFiscal(AnnoFiscal)

        Return dsAnnoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsAnnoFiscal.Tables(0).Rows(0).Item("FechaFin")

    End Function

    ''' <summary>
    ''' Looks up the company through the service locator and returns the name from the first row of
    ''' its company table.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim serviciosEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = DirectCast(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = serviciosEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Captions from here on come straight from the localized resources. Changing their wording
    ''' means editing the resource file, not this class.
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

    ''' <summary>
    ''' Returns the name of the audit type with the given id, taken from the first row of the lookup
    ''' result.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Dim serviciosTiposAuditoria As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = DirectCast(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria), Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim dsTiposAuditoria As Com.Alvozo.LogicaNegocio.DsTiposAuditoria = serviciosTiposAuditoria.ConsultarTiposAuditoria(IdTipoAuditoria)
        Return dsTiposAuditoria.TipoAuditoria.Item(0).NombreAuditoria

    End Function

    ''' <summary>
    ''' This parameterless overload looks nothing up and returns the Factor caption. Whether a call
    ''' passes an id decides whether it gets a caption or a data value.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria() As String
        Return My.Resources.Idioma.Factor

    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria

    End Function

    Public Shared Function ReporteMatrizTipoAuditoriaCategoria() As String
        Return My.Resources.Idioma.ReporteMatrizTipoAuditoriaCategoria

    End Function

    Public Shared Function ReporteNivelUno() As String
        Return My.Resources.Idioma.PerfilNivelUnoMatrizPlanAnual

    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id

    End Function

    Public Shared Function Categoria() As String
        Return My.Resources.Idioma.CategoriaRiesgo

    End Function

    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.ImpactoExpoRiesgo

    End Function

    Public Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresa

    End Function

    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria

    End Function

    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalFactor

    End Function

    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad

    End Function

    ''' <summary>
    ''' Resolves an audit work's name from its id by reading the first row that the work DAO
    ''' returns.
    ''' </summary>
    Public Shared Function NombreAplicacion(ByVal IdTrabajoAuditoria As Integer)

        Dim DaoTrabajosAuditoria As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria
        Dim DsTrabajosAuditoria As Com.Alvozo.LogicaNegocio.DsTrabajosAuditoria = DaoTrabajosAuditoria.ConsultartrabajosporIdTrabajo(IdTrabajoAuditoria)
        Return DsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).NombreTrabajoAuditoria
    End Function

    ''' <summary>
    ''' Supplies the table data for each rendering. The zeros passed as the second and third
    ''' arguments are fixed. The other three arguments come from the properties, so those must be
    ''' set before rendering, or the query runs with 0.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance being rendered, so the data source assigned below
        ' applies to that rendering.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim daoHistoricoExpoARiesgosFactor As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor
        Dim dsHistoricoPlan As Com.Alvozo.LogicaNegocio.DsHistoricoPlan = daoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajoycategoria(IdTipoAuditoria, 0, 0, AnnoFiscal, IdEmpresa)


        Dim tmpRow As Com.Alvozo.LogicaNegocio.DsHistoricoPlan.TblHistoricoPlanRow
        For Each tmpRow In dsHistoricoPlan.TblHistoricoPlan
            ' Compute with an empty filter sums total over every row, so each row gets the same
            ' grand total in ponderacion. For example, totals of 25 and 55 give 80 on both rows.
            ' An empty table skips the loop entirely.
            tmpRow.ponderacion = dsHistoricoPlan.TblHistoricoPlan.Compute("sum(total)", "").ToString

        Next

        ' Merge copies the history rows into a table named Table. That name matches the DataMember
        ' set on the next line, so the report binds to the table by name.
        Dim dt As DataTable = New DataTable("Table")
        dt.Merge(dsHistoricoPlan.TblHistoricoPlan)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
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
    ''' Puts the licence caption, one space and the company name from the first row returned by
    ''' LicenciaAdquirida together.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim ConfiguracionEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
            DirectCast(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio _
            (Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), _
            Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim daoEmp As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsLicencia As DataSet = daoEmp.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

    Public Shared Function PO() As String
        Return My.Resources.Idioma.ExpoRiesgoGraf
    End Function

    ''' <summary>
    ''' Returns the same CategoriaRiesgo caption as Categoria.
    ''' </summary>
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    ''' <summary>
    ''' Rebuilds the pie chart on each rendering. It re-queries the history data with the same
    ''' arguments as the table and converts ponderacion into percentages. It then adds one slice and
    ''' one axis label per row in the same order, colours the slices and attaches the series.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' The legend is moved to the bottom and then hidden, so slices are identified only by
        ' their labels and the axis items.
        With CType(Me.Chart1.Legend, Telerik.Reporting.Charting.ExtendedLabel)
            .Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
            CType(Me.Chart1.Legend, Telerik.Reporting.Charting.ChartBaseLabel).Visible = False
        End With

        Dim serie As New Telerik.Reporting.Charting.ChartSeries()
        serie.Name = ""
        serie.Type = Telerik.Reporting.Charting.ChartSeriesType.Pie
        ' Existing series and axis items are cleared first, so a repeated rendering does not add
        ' slices and labels twice.
        Me.Chart1.Series.Clear()
        Me.Chart1.PlotArea.XAxis.Clear()
        serie.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue


        serie.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue
        serie.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.BottomLeft

        serie.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black
        serie.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Auto


        Dim valor As Integer
        Dim cadenaOriginal As String
        Dim Partido As String()
        Dim cadena As String
        Dim daoHistoricoExpoARiesgosFactor As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor
        Dim dsHistoricoPlan As Com.Alvozo.LogicaNegocio.DsHistoricoPlan = daoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajoycategoria(IdTipoAuditoria, 0, 0, AnnoFiscal, IdEmpresa)

        Dim tmpRow1 As Com.Alvozo.LogicaNegocio.DsHistoricoPlan.TblHistoricoPlanRow
        For Each tmpRow1 In dsHistoricoPlan.TblHistoricoPlan
            ' ponderacion first holds the grand total, then, unless it is zero, is overwritten with this row's share
            ' rounded to a whole number. For example, 25 of 80 gives 31.25, stored as 31.
            ' Convert.ToInt32 rounds halves to even, so 12.5 becomes 12, and the slices need not
            ' add up to exactly 100.
            tmpRow1.ponderacion = dsHistoricoPlan.TblHistoricoPlan.Compute("sum(total)", "").ToString
            ' Skipping the division when the grand total is zero avoids dividing by zero. In that
            ' case every slice value stays 0.
            If tmpRow1.ponderacion <> 0 Then
                tmpRow1.ponderacion = Convert.ToInt32(((tmpRow1.total * 100) / tmpRow1.ponderacion))
            End If
        Next
        Dim tmpRow As Com.Alvozo.LogicaNegocio.DsHistoricoPlan.TblHistoricoPlanRow
        For Each tmpRow In dsHistoricoPlan.TblHistoricoPlan
            ' Each slice value is the rounded percentage computed above, taken in table row order.
            serie.AddItem(tmpRow.ponderacion)

            cadena = ""

            cadenaOriginal = tmpRow.idCategoriaRiesgo

            Partido = Split(cadenaOriginal, " ")

            For valor = 0 To Partido.Length - 1
                If Partido(valor) = "" Then
                Else
                    Dim palabraCorta As String
                    If valor < 4 Then

                        If Partido(valor).Count > 4 Then
                            palabraCorta = Partido(valor).Remove(4)
                            cadena = cadena & " " & palabraCorta
                        Else

                        End If
                    Else

                    End If
                End If
            Next
            ' Axis items are added in the same loop as the slices, so the nth label belongs to the
            ' nth slice. Each label is the full idCategoriaRiesgo text.
            Me.Chart1.PlotArea.XAxis.AddItem(tmpRow.idCategoriaRiesgo)
        Next



        Dim cont As Integer
        cont = 0
        ' Both palettes declare upper bound 8, which gives nine colours each. The same index picks
        ' a slice's main and second gradient colour.
        Dim colores() As System.Drawing.Color = New System.Drawing.Color(8) {System.Drawing.Color.PaleGreen, System.Drawing.Color.LightYellow, System.Drawing.Color.LightBlue, System.Drawing.Color.OrangeRed, System.Drawing.Color.Plum, System.Drawing.Color.Lavender, System.Drawing.Color.Beige, System.Drawing.Color.GhostWhite, System.Drawing.Color.SeaGreen}
        Dim colores2() As System.Drawing.Color = New System.Drawing.Color(8) {System.Drawing.Color.MediumSeaGreen, System.Drawing.Color.Yellow, System.Drawing.Color.DodgerBlue, System.Drawing.Color.Orange, System.Drawing.Color.Orchid, System.Drawing.Color.Gray, System.Drawing.Color.Khaki, System.Drawing.Color.CadetBlue, System.Drawing.Color.LightSeaGreen}

        For Each item As Telerik.Reporting.Charting.ChartSeriesItem In serie.Items
            ' Resetting after index 8 cycles the palettes. The tenth slice therefore reuses the
            ' first pair, PaleGreen with MediumSeaGreen.
            If cont > 8 Then
                cont = 0
            End If
            item.Appearance.FillStyle.MainColor = colores(cont)
            item.Appearance.FillStyle.SecondColor = colores2(cont)
            cont = cont + 1
        Next

        With Me.Chart1.PlotArea.XAxis
            ' AutoScale is off so that the axis keeps the category items added by hand instead of
            ' generating its own.
            .AutoScale = False
            .Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Left
            .Appearance.LabelAppearance.Position.Auto = False
            .Appearance.LabelAppearance.Position.Y = 5
            .AutoScale = False
            .Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True
            .Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black

        End With
        ' The series is attached only after every slice has its colours.
        Me.Chart1.Series.Add(serie)

    End Sub

End Class
