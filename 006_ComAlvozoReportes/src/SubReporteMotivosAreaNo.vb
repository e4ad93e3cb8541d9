Imports Telerik.Reporting
Imports System.Drawing
Imports Telerik.Reporting.Drawing

Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' This subreport lists the reason counts and percentages for one study area, and hides itself when
''' there is no data.
''' </summary>
Public Class SubReporteMotivosAreaNo
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DetailSection1 holds every text box in three rows: the summary title at 0 cm, the column
    ''' headers at about 0.7 cm and the bound data row at 1.4 cm. With the section at about 2.29 cm
    ''' high, each data row repeats the title and header rows above it.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    ''' <summary>
    ''' TextBox7, TextBox8, TextBox3 and TextBox4 are bound to the Motivo, idMotivoIoNC, Veces and
    ''' Porcentaje columns. The column names must match those in the table that NeedDataSource hands
    ''' to the processing report.
    ''' </summary>
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TxtTituloMotivo, TxtNumeroVeces, TxtTitPorcentaje, TxTitReSumen and TxtNumeral get no Value
    ''' in the designer. They stay blank unless NeedDataSource finds rows and fills them.
    ''' </summary>
    Friend WithEvents TxtTituloMotivo As Telerik.Reporting.TextBox
    Friend WithEvents TxtNumeroVeces As Telerik.Reporting.TextBox
    Friend WithEvents TxtTitPorcentaje As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TxTitReSumen As Telerik.Reporting.TextBox
    Friend WithEvents TxtNumeral As Telerik.Reporting.TextBox

    '''<summary>
    ''' Required method for telerik Reporting designer support 
    ''' Do not change the method contents inside the source code editor. The Telerik Reporting designer is going to regenerate it.
    '''</summary>
    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TxTitReSumen = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TxtTituloMotivo = New Telerik.Reporting.TextBox()
        Me.TxtTitPorcentaje = New Telerik.Reporting.TextBox()
        Me.TxtNumeroVeces = New Telerik.Reporting.TextBox()
        Me.TxtNumeral = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(2.2925927639007568R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox7, Me.TextBox8, Me.TextBox3, Me.TextBox4, Me.TxTitReSumen, Me.TxtNumeral, Me.TextBox6, Me.TxtTituloMotivo, Me.TxtTitPorcentaje, Me.TxtNumeroVeces})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.0000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4002002477645874R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.3000001907348633R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Value = "=Fields.Motivo"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.399999976158142R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.4000002145767212R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox8.Value = "=Fields.idMotivoIoNC"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.500000953674316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4002002477645874R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.410053014755249R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Value = "=Fields.Veces"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.000000953674316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4002002477645874R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Value = "=Fields.Porcentaje"
        '
        'TxTitReSumen
        '
        Me.TxTitReSumen.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.5R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxTitReSumen.Name = "TxTitReSumen"
        Me.TxTitReSumen.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.200000762939453R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxTitReSumen.Style.Font.Bold = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.49999985098838806R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.70010030269622803R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.3966948986053467R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox6.Value = "=Id()"
        '
        'TxtTituloMotivo
        '
        Me.TxtTituloMotivo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.0966949462890625R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.70010030269622803R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTituloMotivo.Name = "TxtTituloMotivo"
        Me.TxtTituloMotivo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.3033056259155273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTituloMotivo.Style.Font.Bold = True
        Me.TxtTituloMotivo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        '
        'TxtTitPorcentaje
        '
        Me.TxtTitPorcentaje.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.100001335144043R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.70010030269622803R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTitPorcentaje.Name = "TxtTitPorcentaje"
        Me.TxtTitPorcentaje.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTitPorcentaje.Style.Font.Bold = True
        Me.TxtTitPorcentaje.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        '
        'TxtNumeroVeces
        '
        Me.TxtNumeroVeces.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.600000381469727R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.70010030269622803R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeroVeces.Name = "TxtNumeroVeces"
        Me.TxtNumeroVeces.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.3998012542724609R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeroVeces.Style.Font.Bold = True
        Me.TxtNumeroVeces.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        '
        'TxtNumeral
        '
        Me.TxtNumeral.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.89735448360443115R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeral.Name = "TxtNumeral"
        Me.TxtNumeral.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.50793641805648804R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeral.Style.Font.Bold = True
        '
        'SubReporteMotivosAreaNo
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEtapa"
        ReportParameter4.Name = "IdEstudioArea"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.ReportParameters.Add(ReportParameter4)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(17.799999237060547R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource as Nothing is what makes NeedDataSource fire when the report is
        ' processed.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' _idEstudio mirrors what was last sent through the property. If the IdEstudio parameter is
    ''' changed directly through ReportParameters, this getter still returns the older value.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set before the field is stored. The name must match a
            ' parameter declared in InitializeComponent, or the lookup fails.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' The value written here is what NeedDataSource later reads back as text and converts with
    ''' CInt, so only integers round-trip.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' IdEmpresa follows the same order as IdEstudio: parameter first, then field. NeedDataSource
    ''' itself never reads this parameter.
    ''' </summary>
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
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' IdEtapa is declared with no type, so it uses the default String parameter type, matching
    ''' this property.
    ''' </summary>
    Private _idEtapa As String
    ''' <summary>
    ''' The stage code set here reaches Motivo unchanged and is compared verbatim. Extra spaces or a
    ''' dropped leading zero select the non-conformity wording.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

#Region "Metodos Llamdos del Reporte"

    ''' <summary>
    ''' This reads the first study row, so it assumes the study exists.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' Declared without As, the function returns Object holding the study name string.
        Dim nombreEstudio As String = ""
        Dim ds As DsEstudio
        ' Each call resolves the stage-one service and loads the whole study dataset. Calling both
        ' name functions for one study therefore loads it twice.
        Dim logEtapa As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = logEtapa.CargarEstudio(idEstudio)
        nombreEstudio = ds.TblEstudio(0).nombreEstudio
        Return nombreEstudio
    End Function
    ''' <summary>
    ''' The argument is a study id. The company name comes from that study's row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim nombreEmpresa As String = ""
        Dim ds As DsEstudio
        Dim logEtapa As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = logEtapa.CargarEstudio(idEstudio)
        ' The company name comes from the same first TblEstudio row that obtenerNombreEstudio
        ' reads.
        nombreEmpresa = ds.TblEstudio(0).nombreEmpresa
        Return nombreEmpresa
    End Function
    ''' <summary>
    ''' Pagina and the other parameterless label functions each return one Idioma resource string.
    ''' Their text follows the resource culture in effect when the expression is evaluated.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return (My.Resources.Idioma.Pagina)
    End Function
    Public Shared Function TipoDato() As String
        Return (My.Resources.Idioma.TipoDato)
    End Function
    Public Shared Function CifraCritica() As String
        Return (My.Resources.Idioma.CifrCritica)
    End Function
    Public Shared Function Auditoria() As String
        Return (My.Resources.Idioma.Auditoria)
    End Function
    Public Shared Function NombreEmpresa() As String
        Return (My.Resources.Idioma.NombreEmpresaShort)
    End Function
    Public Shared Function Veces() As String
        Return (My.Resources.Idioma.CantidadVeces)
    End Function
    Public Shared Function Porcentaje() As String
        Return (My.Resources.Idioma.PorcentajeMotivos)
    End Function
    ''' <summary>
    ''' Stage "040406" gets the compliance-test wording, and every other stage gets the
    ''' non-conformity wording.
    ''' </summary>
    Public Shared Function ReporteMotivos(ByVal Etapa As String) As String
        ' A Nothing stage compares as an empty string in VB, so it falls through to the
        ' non-conformity text instead of failing.
        If Etapa = "040406" Then
            Return (My.Resources.Idioma.ReporteMotivosPruebasCumplimiento)
        Else
            Return (My.Resources.Idioma.ListaNoConformidad)
        End If
    End Function
    Public Shared Function Resumen() As String
        Return (My.Resources.Idioma.ReporteMatrizAreaMotivo)
    End Function
    ''' <summary>
    ''' Report expressions call these shared functions, for example "=Id()" in TextBox6. They must
    ''' stay Public Shared and keep their names.
    ''' </summary>
    Public Shared Function Id() As String
        Return (My.Resources.Idioma.Id)
    End Function
    ''' <summary>
    ''' Motivo uses the same stage test as ReporteMotivos. NeedDataSource uses it for the reason
    ''' column header, so that header and the report title are chosen by one rule.
    ''' </summary>
    Public Shared Function Motivo(ByVal Etapa As String) As String
        If Etapa = "040406" Then
            Return (My.Resources.Idioma.MotivoIncumplimiento)
        Else
            Return (My.Resources.Idioma.NoConformidad)
        End If
    End Function
    Public Shared Function NoInformacion() As String
        Return (My.Resources.Idioma.NoInformacion)
    End Function

    ''' <summary>
    ''' Telerik raises this only while DataSource is Nothing, which the constructor ensures. All
    ''' data and header text are set here, per processing instance.
    ''' </summary>
    Protected Sub SubreporteMotivosArea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The data is bound on this processing instance rather than on Me, so the definition's
        ' DataSource stays Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEstudio, idEtapa, idEstudioArea As String

        ' All three parameters are read as text. IdEstudio is converted back with CInt below, so
        ' it must hold an integer value.
        idEstudio = processingReport.Parameters("IdEstudio").ToString
        idEtapa = processingReport.Parameters("IdEtapa").ToString
        idEstudioArea = processingReport.Parameters("IdEstudioArea").ToString

        Dim objMatMotivos As New audDaoCuestionario
        Dim dsMotivos As DataSet

        ' Only the study and area identifiers narrow the query. The second and fourth arguments
        ' are passed as empty strings.
        dsMotivos = objMatMotivos.CantidadMotivos(CInt(idEstudio), "", idEstudioArea, "")
        ' Only with at least one row is the Compute sum a number, so the total and the division
        ' below rely on this branch.
        If dsMotivos.Tables(0).Rows.Count > 0 Then
            Dim totalincumplimientos, sumatotal As Integer
            totalincumplimientos = 0
            sumatotal = 0

            ' Compute sums Veces over every row with no filter, so rows with Veces 3 and 5 give a
            ' total of 8. That total is the denominator for each row's percentage.
            totalincumplimientos = totalincumplimientos + CInt(dsMotivos.Tables(0).Compute("sum(Veces)", "").ToString())

            For Each Fila As DataRow In dsMotivos.Tables(0).Rows
                ' VB "/" divides as floating point, so 3 of 8 gives 37.5, formatted as "37.50" and
                ' stored as 37.50. Rounding to two places means the shares may not add up to
                ' exactly 100.
                Fila.Item("porcentaje") = CDec(Format(Fila.Item("Veces") * 100 / totalincumplimientos, "#,##0.00"))
            Next

            ' The copy gets the table name "Table", which must match the DataMember set below, or
            ' the detail rows bind to nothing.
            Dim newtable As New DataTable("Table")
            ' Merge copies both the columns and the rows, including the percentages just written,
            ' so the loop has to run before this copy.
            newtable.Merge(dsMotivos.Tables(0))

            processingReport.DataMember = "Table"
            processingReport.DataSource = newtable
            ' The reason header depends on the stage code, so IdEtapa must be set before
            ' processing.
            TxtTituloMotivo.Value = Motivo(idEtapa)
            TxtNumeroVeces.Value = Veces()
            TxtTitPorcentaje.Value = Porcentaje()
            ' TxtNumeral shows the fixed letter "C" beside the summary title. Unlike the other
            ' headers, it is not read from the resources.
            TxtNumeral.Value = "C"
            TxTitReSumen.Value = Resumen()
            ' Both branches set every box's Visible explicitly. The outcome therefore depends only
            ' on the current query, not on an earlier run of the same report instance.
            TxtNumeroVeces.Visible = True
            TxtNumeral.Visible = True
            TxtTitPorcentaje.Visible = True
            TextBox3.Visible = True
            TextBox4.Visible = True
            TxTitReSumen.Visible = True
            TextBox6.Visible = True
            TextBox7.Visible = True
            TextBox8.Visible = True
            TxtTituloMotivo.Visible = True
            ' Hiding the detail section together with every box removes the whole section when the
            ' query returns no rows.
            DetailSection1.Visible = True
        Else
            ' No data source is assigned in this branch. With the section and all of its boxes
            ' hidden, nothing prints for the area.
            TxtNumeroVeces.Visible = False
            TxtNumeral.Visible = False
            TxtTitPorcentaje.Visible = False
            TextBox3.Visible = False
            TextBox4.Visible = False
            TxTitReSumen.Visible = False
            TextBox6.Visible = False
            TextBox7.Visible = False
            TextBox8.Visible = False
            TxtTituloMotivo.Visible = False
            DetailSection1.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Returns True when the stage and study have at least one reason row.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)
        ' ExisteInfo queries a different DAO, filtered by stage and study but not by area. It can
        ' therefore return True while an area's subreport still hides itself. Having no declared
        ' type, it returns the Boolean as Object.
        Dim objMotivosdeIncumplimiento As New audDaoMotivosIncumplimiento
        Dim ds As DataSet
        Dim existe As Boolean
        ds = objMotivosdeIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(IdEtapa, IdEstudio, "")
        If ds.Tables(0).Rows.Count > 0 Then
            existe = True
        Else
            existe = False
        End If
        Return existe
    End Function
    Public Shared Function Modulo() As String
        Return (My.Resources.Idioma.Modulo)
    End Function
    Public Shared Function ModuloDato() As String
        Return (My.Resources.Idioma.ModuloAuditoria)
    End Function
    Public Shared Function FechaPlan() As String
        Return (My.Resources.Idioma.FechaPlan)
    End Function
    Public Shared Function FechaReporte() As String
        Return (My.Resources.Idioma.FechaReporte)
    End Function

    Public Shared Function Licencia() As String
        Dim logconf As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoLicencia As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ' The label and a space are joined with + first, and then & appends the first row's
        ' nombreEmpresa value converted to text.
        ds = daoLicencia.LicenciaAdquirida()
        ' The licensed company name is taken from the first row only.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

#End Region

End Class
