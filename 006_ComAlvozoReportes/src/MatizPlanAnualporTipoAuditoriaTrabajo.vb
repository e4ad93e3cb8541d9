Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria

''' <summary>
''' The report for one company, fiscal year and audit type shows each engagement's total, its
''' percentage of the grand total and its priority. The report footer adds the sum and a bar chart
''' of the same percentages.
''' </summary>
Public Class MatizPlanAnualporTipoAuditoriaTrabajo
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Each section and text box field is assigned only in InitializeComponent, which also places
    ''' it in its section through Items.AddRange. Being WithEvents lets event handlers attach to a
    ''' field through a Handles clause.
    ''' </summary>
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Chart1 must stay WithEvents, because Chart1_NeedDataSource attaches to it with Handles
    ''' Chart1.NeedDataSource.
    ''' </summary>
    Friend WithEvents Chart1 As Telerik.Reporting.Chart
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox27 As Telerik.Reporting.TextBox

    ''' <summary>
    ''' InitializeComponent declares the AnnoFiscal, IdTipoAuditoria and IdEmpresa report
    ''' parameters. The property setters below index ReportParameters by those names, so they can
    ''' only run after construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MatizPlanAnualporTipoAuditoriaTrabajo))
        Dim ChartPaddings1 As Telerik.Reporting.Charting.Styles.ChartPaddings = New Telerik.Reporting.Charting.Styles.ChartPaddings
        Dim ChartMarginsTitle1 As Telerik.Reporting.Charting.Styles.ChartMarginsTitle = New Telerik.Reporting.Charting.Styles.ChartMarginsTitle
        Dim Corners1 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners
        Dim ChartMargins1 As Telerik.Reporting.Charting.Styles.ChartMargins = New Telerik.Reporting.Charting.Styles.ChartMargins
        Dim Corners2 As Telerik.Reporting.Charting.Styles.Corners = New Telerik.Reporting.Charting.Styles.Corners
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection
        Me.TextBox4 = New Telerik.Reporting.TextBox
        Me.TextBox3 = New Telerik.Reporting.TextBox
        Me.TextBox2 = New Telerik.Reporting.TextBox
        Me.TextBox1 = New Telerik.Reporting.TextBox
        Me.TextBox15 = New Telerik.Reporting.TextBox
        Me.TextBox19 = New Telerik.Reporting.TextBox
        Me.TextBox20 = New Telerik.Reporting.TextBox
        Me.TextBox21 = New Telerik.Reporting.TextBox
        Me.TextBox22 = New Telerik.Reporting.TextBox
        Me.TextBox24 = New Telerik.Reporting.TextBox
        Me.TextBox27 = New Telerik.Reporting.TextBox
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.TextBox13 = New Telerik.Reporting.TextBox
        Me.TextBox16 = New Telerik.Reporting.TextBox
        Me.TextBox17 = New Telerik.Reporting.TextBox
        Me.TextBox8 = New Telerik.Reporting.TextBox
        Me.TextBox14 = New Telerik.Reporting.TextBox
        Me.TextBox12 = New Telerik.Reporting.TextBox
        Me.TextBox5 = New Telerik.Reporting.TextBox
        Me.TextBox11 = New Telerik.Reporting.TextBox
        Me.TextBox18 = New Telerik.Reporting.TextBox
        Me.TextBox6 = New Telerik.Reporting.TextBox
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox
        Me.TextBox23 = New Telerik.Reporting.TextBox
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection
        Me.TextBox9 = New Telerik.Reporting.TextBox
        Me.TextBox7 = New Telerik.Reporting.TextBox
        Me.TextBox10 = New Telerik.Reporting.TextBox
        Me.txtTitulo = New Telerik.Reporting.TextBox
        Me.Chart1 = New Telerik.Reporting.Chart
        Me.Group1 = New Telerik.Reporting.Group
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(6.0R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox4, Me.TextBox3, Me.TextBox2, Me.TextBox1, Me.TextBox15, Me.TextBox19, Me.TextBox20, Me.TextBox21, Me.TextBox22, Me.TextBox24, Me.TextBox27})
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        Me.PageHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("PageHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.PageHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        Me.PageHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Double
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.399999976158142R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.500000476837158R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(13.40000057220459R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox4.Style.Font.Italic = True
        Me.TextBox4.Style.Font.Name = "Verdana"
        Me.TextBox4.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox4.Value = "=ReporteMatrizSectorTrabajo() + "" "" + NombreTipoAuditoria(Parameters.IdTipoAuditoria)"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.500000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.1000001430511475R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.879898071289062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.1000001430511475R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = True
        Me.TextBox2.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.500000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.799999952316284R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.399999618530273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.885714054107666R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0936506986618042R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.9142866134643555R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Style.Font.Bold = False
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=PeriodoAnual(Cint(Parameters.AnnoFiscal))" & vbCrLf
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5999996662139893R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0936506986618042R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Style.Font.Bold = True
        Me.TextBox19.StyleName = "PageInfo"
        Me.TextBox19.Value = "=FechaPlan() + "":"""
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5999996662139893R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Style.Font.Bold = True
        Me.TextBox20.StyleName = "PageInfo"
        Me.TextBox20.Value = "=Modulo() + "":"""
        '
        'TextBox21
        '
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.885714054107666R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.9142866134643555R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Style.Font.Bold = False
        Me.TextBox21.StyleName = "PageInfo"
        Me.TextBox21.Value = "=ModuloDato()"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.799999952316284R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.StyleName = "PageInfo"
        Me.TextBox22.Value = "=FechaReporte() + "":"""
        '
        'TextBox24
        '
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.1973563432693481R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.000000953674316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox24.Style.Font.Italic = True
        Me.TextBox24.Style.Font.Name = "Verdana"
        Me.TextBox24.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox24.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox24.Value = "=ReporteNivelUno()"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.199999809265137R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(13.40000057220459R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox27.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox27.Style.Font.Italic = True
        Me.TextBox27.Style.Font.Name = "Verdana"
        Me.TextBox27.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox27.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox27.Value = "=TipoAuditoria()+"": ""+Fields.nombreAuditoria"
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.8999993205070496R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox13, Me.TextBox16, Me.TextBox17, Me.TextBox8, Me.TextBox14})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.40000057220459R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.16792501509189606R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.7999999523162842R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox13.Value = "= Fields.Ranking"
        '
        'TextBox16
        '
        Me.TextBox16.Format = "{0:N2}"
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.90000057220459R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.16792501509189606R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.299999952316284R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox16.Value = "=(Fields.total*100)/(Fields.ponderacion)"
        '
        'TextBox17
        '
        Me.TextBox17.Format = "{0}"
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.399999976158142R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.16792501509189606R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.699999809265137R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Value = "=Fields.nombretrabajoauditoria"
        '
        'TextBox8
        '
        Me.TextBox8.Format = "{0:N2}"
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.30000114440918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1679254025220871R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.5R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox8.Value = "=Fields.total"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1679254025220871R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Value = "= Fields.idTrabajoAuditoria"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.20952336490154266R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Style.Font.Bold = True
        Me.TextBox12.Value = "Id"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.300000190734863R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.497356414794922R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Value = "=Impacto()"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.899999618530273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.2997989654541016R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Style.Font.Bold = True
        Me.TextBox11.Value = "=Ponderacion()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.40000057220459R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.7973557710647583R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.Value = "=Ranking()"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.700000286102295R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Value = "=NombreTipoAuditoria(Parameters.IdTipoAuditoria)"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6999981999397278R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox23})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Double
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.699999809265137R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.09573638439178467R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.09573639184236526R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.099998474121094R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Value = "=Licencia()"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(10.035651206970215R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox9, Me.TextBox7, Me.TextBox10, Me.txtTitulo, Me.Chart1})
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'TextBox9
        '
        Me.TextBox9.Format = "{0:N2}"
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.30000114440918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1677255779504776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.5R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Style.Color = System.Drawing.Color.Red
        Me.TextBox9.Value = "=Sum(Fields.total)"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.9857145547866821R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1677255779504776R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.110000133514404R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Style.Font.Bold = True
        Me.TextBox7.Value = "=ResultadoTotal()"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.040740728378296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.004434585571289R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.04127025604248R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5203354358673096R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.TextBox10.Style.Font.Italic = True
        Me.TextBox10.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox10.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox10.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.TextBox10.Value = "=NombreTipoAuditoria(Parameters.idTipoAuditoria) "
        '
        'txtTitulo
        '
        Me.txtTitulo.Angle = 270.0R
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9356511831283569R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.6469900012016296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkSlateGray
        Me.txtTitulo.Style.Font.Bold = False
        Me.txtTitulo.Style.Font.Italic = False
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Top
        Me.txtTitulo.Value = "=PO()"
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
        Me.Chart1.ChartTitle.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Center
        Me.Chart1.ChartTitle.Appearance.Visible = False
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Color = System.Drawing.Color.Black
        Me.Chart1.ChartTitle.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.Chart1.ChartTitle.Visible = False
        Me.Chart1.ImageFormat = System.Drawing.Imaging.ImageFormat.Emf
        Me.Chart1.IntelligentLabelsEnabled = True
        Me.Chart1.Legend.Appearance.Border.Color = System.Drawing.Color.Black
        Me.Chart1.Legend.Appearance.ItemTextAppearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Chart1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.040740728378296R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9356511831283569R, Telerik.Reporting.Drawing.UnitType.Cm))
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
        Me.Chart1.PlotArea.Appearance.Position.X = 42.4!
        Me.Chart1.PlotArea.Appearance.Position.Y = 14.7!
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
        Me.Chart1.PlotArea.YAxis.AxisMode = Telerik.Reporting.Charting.ChartYAxisMode.Extended
        Me.Chart1.PlotArea.YAxis2.AxisLabel.TextBlock.Appearance.TextProperties.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.046889305114746R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.800000190734863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.Chart1.Style.BackgroundColor = System.Drawing.Color.White
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idTipoAuditoria")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.9000001549720764R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox6, Me.TextBox12, Me.TextBox5, Me.TextBox11, Me.TextBox18})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        Me.GroupHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Double
        '
        'MatizPlanAnualporTipoAuditoriaTrabajo
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "AnnoFiscal"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdTipoAuditoria"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdEmpresa"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.100000381469727R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' The field starts at 0 until the setter runs. Both data source handlers read the value
    ''' through the property, which returns this field and not the report parameter.
    ''' </summary>
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The value is pushed into the report parameter so that expressions reading
            ' Parameters.AnnoFiscal see it. The name must match the parameter declared in
            ' InitializeComponent.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property
    ''' <summary>
    ''' This looks up the parameter by name. It must match the Name given to ReportParameter1 in
    ''' InitializeComponent.
    ''' </summary>
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' This mirrors into the IdEmpresa parameter, used by the company-name expression in
            ' the header.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' The header expression converts the parameter back with Cint before it calls
    ''' NombreEmpresaActual.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' This mirrors into the IdTipoAuditoria parameter, used by the title and group-header
            ' expressions.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    ''' <summary>
    ''' The expressions read this parameter both as Parameters.IdTipoAuditoria and as
    ''' Parameters.idTipoAuditoria.
    ''' </summary>
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' Only the first row returned for the year is read. A year with no row raises an exception
    ''' instead of showing a period.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)

        Dim ServicioHistoricoPlanAnualAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim DaoAnnoFiscal As New audDaoPlanAnualAuditoria

        Dim dsAnnoFiscal As System.Data.DataSet
        ' The DAO returns an untyped DataSet, and only its first table is read.
        dsAnnoFiscal = DaoAnnoFiscal.ConsultarAnnoFiscal(AnnoFiscal)
        ' The two dates are joined with & and a hyphen, so each value's default string form
        ' decides the text. The function has no As clause, so the result is returned as Object.
        Return dsAnnoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsAnnoFiscal.Tables(0).Rows(0).Item("FechaFin")

    End Function

    ''' <summary>
    ''' Only the first company row is read. The company must exist, or indexing the empty table
    ''' fails.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' The company service is resolved by key through LocalizadorServicios and not created
        ' directly.
        Dim ServicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DsEnc As DsEmpresa = ServicioEmpresa.CargarEmpresa(IdEmpresa)
        ' The typed table is indexed at 0, so an id with no company row fails here instead of
        ' returning an empty name.
        Return DsEnc.TblEmpresa.Item(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Public shared functions of the report class can be called by name from report expressions,
    ''' as in "=Pagina() + PageNumber" in the page footer. Renaming any of these functions also
    ''' means editing the expression strings in InitializeComponent.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' This label heads the percentage column, whose detail value is total*100/ponderacion.
    ''' </summary>
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Only the first audit type row is read. The id must match an existing audit type.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)

        ' The audit type lookup goes through the planning service resolved by key, filtered by the
        ' given id.
        Dim servicioTipoAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim DsTiposAuditoria As DsTiposAuditoria = servicioTipoAuditoria.ConsultarTiposAuditoria(IdTipoAuditoria)
        ' The header, the group header and the chart caption each call this with the
        ' IdTipoAuditoria parameter, so each call runs a separate lookup.
        Return DsTiposAuditoria.TipoAuditoria.Item(0).NombreAuditoria

    End Function

    ''' <summary>
    ''' Unlike the one-argument overload, this performs no lookup and returns a fixed resource
    ''' label.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria() As String
        ' Report expressions always pass an argument, so they resolve to the overload above and
        ' not to this one.
        Return My.Resources.Idioma.Factor
    End Function
    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function
    ''' <summary>
    ''' The page title joins this label, a space and the looked-up audit type name.
    ''' </summary>
    Public Shared Function ReporteMatrizSectorTrabajo() As String
        Return My.Resources.Idioma.ReporteMatrizSectorTrabajo
    End Function
    Public Shared Function ReporteNivelUno() As String
        Return My.Resources.Idioma.PerfilNivelUnoMatrizPlanAnual
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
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
    ''' <summary>
    ''' This label heads the column that shows Fields.Ranking for each engagement.
    ''' </summary>
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function

    ''' <summary>
    ''' This returns the name from the first matching engagement row. The id must exist.
    ''' </summary>
    Public Shared Function NombreAplicacion(ByVal IdTrabajoAuditoria As Integer)

        ' This uses the DAO directly, not the service locator.
        Dim ServicioTrabajosAuditoria As New audDaoTrabajoAuditoria

        Dim DsTrabajosAuditoria As DsTrabajosAuditoria
        DsTrabajosAuditoria = ServicioTrabajosAuditoria.ConsultartrabajosporIdTrabajo(IdTrabajoAuditoria)

        ' Only the first row of the typed table is read. An unknown id makes Item(0) fail.
        Return DsTrabajosAuditoria.TblTrabajosAuditoria.Item(0).NombreTrabajoAuditoria

    End Function

    ''' <summary>
    ''' Data is set on the processing instance passed as sender, not on this definition. The query
    ''' uses the backing fields, so all three properties must be set before rendering.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' Telerik passes the processing report as sender. DirectCast throws if sender is any other
        ' type.
        Dim procReportSource As Telerik.Reporting.Processing.Report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        Dim audDaoHistoricoExpoARiesgosFact As New audDaoHistoricoExpoARiesgosFactor
        ' The arguments go in the order audit type, year, company. The chart handler repeats the
        ' same call with the same order.
        Dim dsHistorico As DsHistoricoPlan = audDaoHistoricoExpoARiesgosFact.reporteConsultarValoresMatrizPlanAnualporTrabajo(Me.IdTipoAuditoria, Me.AnnoFiscal, Me.IdEmpresa)

        For Each row As DsHistoricoPlan.TblHistoricoPlanRow In dsHistorico.TblHistoricoPlan
            ' Every row gets the same value, the sum of total over the whole table. The detail
            ' column then shows total*100/ponderacion as each engagement's percentage share. For
            ' example, totals 30, 50 and 20 give 100 in every row, and the first row shows 30.00.
            ' With no rows the loop does nothing.
            row.ponderacion = dsHistorico.TblHistoricoPlan.Compute("sum(total)", "").ToString
        Next

        ' The rows are merged into a new table named "Table" because DataMember must name the
        ' bound table. Renaming one without the other leaves the report empty.
        Dim table As New DataTable("Table")
        ' Merge copies both the schema and the rows. The expressions read the columns total,
        ' ponderacion, Ranking, idTrabajoAuditoria, nombretrabajoauditoria, nombreAuditoria and
        ' idTipoAuditoria, which the grouping uses, so the query must keep these column names.
        table.Merge(dsHistorico.TblHistoricoPlan)
        procReportSource.DataMember = "Table"
        procReportSource.DataSource = table

    End Sub

    ''' <summary>
    ''' This label and ModuloDato form the first line of the page header, with the label in bold
    ''' followed by a colon.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function

    ''' <summary>
    ''' This is the bold caption before the fiscal period text returned by PeriodoAnual.
    ''' </summary>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    ''' <summary>
    ''' This is the bold caption before the current date, formatted dd/MM/yyyy.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim config As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ServicioEmpresa As New DaoEmpresa
        ' The DAO query takes no arguments. Its first table's first row must exist, or the Rows(0)
        ' access in the next line fails.
        Dim dsEmpresa As System.Data.DataSet = ServicioEmpresa.LicenciaAdquirida
        ' The licence holder is the nombreEmpresa of the first row returned by LicenciaAdquirida.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

    ''' <summary>
    ''' This label is shown in txtTitulo, rotated 270 degrees beside the chart as a vertical axis
    ''' caption.
    ''' </summary>
    Public Shared Function PO() As String
        Return My.Resources.Idioma.ExpoRiesgoGraf
    End Function
    Public Shared Function Trabajo() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    ''' <summary>
    ''' The handler reads IdTipoAuditoria, AnnoFiscal and IdEmpresa from this definition instance,
    ''' so they must be set before the report renders, as for the report data.
    ''' </summary>
    Private Sub Chart1_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.NeedDataSource
        ' Customize Legend Position:
        Chart1.Legend.Appearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Right Or _
                                                            Telerik.Reporting.Charting.Styles.AlignedPositions.Right

        ' Bars are identified by the axis labels instead of a legend.
        Chart1.Legend.Visible = False

        Dim cargaSerie As New Telerik.Reporting.Charting.ChartSeries
        ' The series has an empty name and is the only series the chart holds once the clears
        ' below run.
        cargaSerie.Name = ""
        cargaSerie.Type = Telerik.Reporting.Charting.ChartSeriesType.Bar

        ' Clearing leaves only the series built below, and axis labels one-to-one with its items.
        Chart1.Series.Clear()
        Chart1.PlotArea.XAxis.Clear()
        ' These fills are replaced per item by the colour loop further down.
        cargaSerie.Appearance.FillStyle.MainColor = System.Drawing.Color.LightBlue
        cargaSerie.Appearance.FillStyle.SecondColor = System.Drawing.Color.Blue

        cargaSerie.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Top
        cargaSerie.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black

        cargaSerie.Appearance.LabelAppearance.LabelLocation = Telerik.Reporting.Charting.Styles.StyleSeriesItemLabel.ItemLabelLocation.Center

        Dim nombreCorto As String

        Dim audDaoHistoricoExpoARiesgosFact As New audDaoHistoricoExpoARiesgosFactor
        Dim palabraCorta As String
        ' The chart runs its own query, separate from the report's data, so its percentages are
        ' computed here again.
        Dim dsHistoricoPlanFact As DsHistoricoPlan = audDaoHistoricoExpoARiesgosFact.reporteConsultarValoresMatrizPlanAnualporTrabajo(Me.IdTipoAuditoria, Me.AnnoFiscal, Me.IdEmpresa)

        ' b walks the words of one engagement name.
        Dim b, m As Integer
        Dim palabras() As String
        Dim Str As String

        Dim row As DsHistoricoPlan.TblHistoricoPlanRow
        Dim row2 As DsHistoricoPlan.TblHistoricoPlanRow


        For Each row In dsHistoricoPlanFact.TblHistoricoPlan
            ' The sum must be read before ponderacion is overwritten on the next line. Compute
            ' sums total, not ponderacion, so rows already converted do not change it.
            row.ponderacion = dsHistoricoPlanFact.TblHistoricoPlan.Compute("sum(total)", "").ToString
            ' This turns ponderacion into the row's share of the grand total. For example, total
            ' 30 against a sum of 120 gives 25.
            If row.ponderacion <> 0 Then
                row.ponderacion = (((row.total) * 100) / (row.ponderacion))
            End If
        Next

        ' Items are added in table order, one per row, so bar order follows the query's row order.
        For Each row2 In dsHistoricoPlanFact.TblHistoricoPlan
            ' The value is the percentage computed above. If the grand total is 0, ponderacion
            ' stays at that sum of 0, so the bar has height 0.
            cargaSerie.AddItem(row2.ponderacion)
            nombreCorto = ""
            Str = row2.nombretrabajoAuditoria
            ' Split on a single space yields an empty piece for each doubled space. These are
            ' skipped below but still count toward the b < 4 limit.
            palabras = Split(Str, " ")
            For b = 0 To palabras.Length - 1
                If (palabras(b) <> "") Then
                    If (b < 4) Then
                        ' Only words longer than four characters are kept, cut to four. For
                        ' example, "Auditoria de Sistemas Informaticos" gives " Audi Sist Info":
                        ' "de" is dropped, and the result starts with a space.
                        If (palabras(b).Count > 4) Then
                            palabraCorta = palabras(b).Remove(4)
                            nombreCorto = nombreCorto + " " + palabraCorta
                        End If
                    End If
                End If
            Next
            ' Axis labels are engagement ids, matching the Id column of the detail rows. One label
            ' is added per series item, so bars and labels stay in step.
            Chart1.PlotArea.XAxis.AddItem(row2.idTrabajoAuditoria)

        Next

        ' c is the colour index for the current bar. It wraps after 8, so with 11 bars, bars 9 and
        ' 10 reuse colours 0 and 1.
        Dim c As Integer = 0

        ' Upper bound 8 gives nine colours. color1 and color2 are read with the same index, so
        ' both must keep the same length.
        Dim color1 As Drawing.Color() = New Drawing.Color(8) {Drawing.Color.PaleGreen, _
                  Drawing.Color.LightYellow, _
                  Drawing.Color.LightBlue, _
                  Drawing.Color.OrangeRed, _
                  Drawing.Color.Plum, _
                  Drawing.Color.Lavender, _
                  Drawing.Color.Beige, _
                  Drawing.Color.GhostWhite, _
                  Drawing.Color.SeaGreen}


        Dim color2 As Drawing.Color() = New Drawing.Color(8) {Drawing.Color.MediumSeaGreen, _
                 Drawing.Color.Yellow, _
                 Drawing.Color.DodgerBlue, _
                 Drawing.Color.Orange, _
                 Drawing.Color.Orchid, _
                 Drawing.Color.Gray, _
                 Drawing.Color.Khaki, _
                 Drawing.Color.CadetBlue, _
                 Drawing.Color.LightSeaGreen}

        Dim row3 As Telerik.Reporting.Charting.ChartSeriesItem

        ' This loops over the items added to the series above, one per data row.
        For Each row3 In cargaSerie.Items
            ' c indexes both colour arrays, so it must not pass 8 when used.
            If c > 8 Then
                c = 0
            End If
            ' The two arrays are read at the same index, so each bar gets a matching pair of main
            ' and second fill colours.
            row3.Appearance.FillStyle.MainColor = color1(c)
            row3.Appearance.FillStyle.SecondColor = color2(c)
            c = c + 1
        Next

        ' With AutoScale off, the axis uses the items added by XAxis.AddItem in the row loop
        ' instead of generating its own scale.
        Chart1.PlotArea.XAxis.AutoScale = False

        ' The labels sit below the plot area, and the fixed Y offset set below places them
        ' vertically.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.AlignedPosition = Telerik.Reporting.Charting.Styles.AlignedPositions.Bottom
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Auto = False
        ' Auto is off, so this fixed offset alone places the axis labels.
        Chart1.PlotArea.XAxis.Appearance.LabelAppearance.Position.Y = 5
        Chart1.PlotArea.XAxis.AutoScale = False

        ' This forces the axis, and with it the engagement id labels, to always be drawn.
        Chart1.PlotArea.XAxis.Visible = Telerik.Reporting.Charting.Styles.ChartAxisVisibility.True

        Chart1.PlotArea.XAxis.Appearance.TextAppearance.TextProperties.Color = System.Drawing.Color.Black


        ' The series is attached only after every item has its colours, so the chart renders the
        ' finished series.
        Chart1.Series.Add(cargaSerie)

    End Sub

End Class
