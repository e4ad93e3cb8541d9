Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' A Telerik report that, for each area group, lays out a grid with risk before controls on the
''' vertical axis (1 to 4, highest at the top) and existing protection on the horizontal axis (1 to
''' 5, left to right). Each cell's text comes from Amenazas for its row and column, and its
''' background comes from the company's semaphore rows painted by PintarMatriz.
''' </summary>
Public Class ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorArea
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Holds no items and is 0.052 inch tall, the same height as the group header.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    ''' <summary>
    ''' Group1 groups rows by idArea and the grid lives in its footer. Each area therefore gets one
    ''' grid, while the near-zero-height detail section shows no rows.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    ''' <summary>
    ''' Is 3.93 inches tall and holds all 33 text boxes. The grid cells are 2 by 1.87 cm with
    ''' CanGrow off, so a long threat list does not enlarge its cell or push the rows apart.
    ''' </summary>
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' TextBox26 down to TextBox19 form the top row, risk level 4, for protection columns 5 to 1.
    ''' TextBox18 is that row's label.
    ''' </summary>
    Friend WithEvents TextBox26 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox25 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Column labels run along the bottom edge at y 8.46 cm, each at the x of its grid column.
    ''' txtImpacto1 sits under protection column 1 at 6.10 cm and txtImpacto5 under column 5 at
    ''' 14.22 cm, giving text such as "1-" followed by the Apropiada text.
    ''' </summary>
    Friend WithEvents txtImpacto1 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto2 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto3 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto4 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto5 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Sits left of the column labels at x 3.99 cm, the same x as the row labels, so the Valor text
    ''' heads the label column.
    ''' </summary>
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Row labels go from top to bottom as 3, 2 and 1, matching the txt1_*, txt2_* and txt3_* rows.
    ''' </summary>
    Friend WithEvents txtProbabilidad1 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad2 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad3 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' This is risk row 3, at y 2.68 cm. Row 2 (txt2_*) is at 4.61 cm and row 1 (txt3_*) at 6.54
    ''' cm. Each row's five cells step about 2 cm apart from x 6.10 cm, and the second index in the
    ''' name is the protection column passed to Amenazas.
    ''' </summary>
    Friend WithEvents txt1_1 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_2 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_3 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_4 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_5 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_1 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_2 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_3 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_4 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_5 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_1 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_2 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_3 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_4 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_5 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Axis title under the column labels, at y 9.13 cm. TextBox23 is the vertical-axis title at
    ''' the left (x 0.25 cm), and TextBox31 is the title across the top at y 0.
    ''' </summary>
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox31 As Telerik.Reporting.TextBox

    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.TextBox26 = New Telerik.Reporting.TextBox()
        Me.TextBox25 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.txtImpacto1 = New Telerik.Reporting.TextBox()
        Me.txtImpacto2 = New Telerik.Reporting.TextBox()
        Me.txtImpacto3 = New Telerik.Reporting.TextBox()
        Me.txtImpacto4 = New Telerik.Reporting.TextBox()
        Me.txtImpacto5 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad1 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad2 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad3 = New Telerik.Reporting.TextBox()
        Me.txt1_1 = New Telerik.Reporting.TextBox()
        Me.txt1_2 = New Telerik.Reporting.TextBox()
        Me.txt1_3 = New Telerik.Reporting.TextBox()
        Me.txt1_4 = New Telerik.Reporting.TextBox()
        Me.txt1_5 = New Telerik.Reporting.TextBox()
        Me.txt2_1 = New Telerik.Reporting.TextBox()
        Me.txt2_2 = New Telerik.Reporting.TextBox()
        Me.txt2_3 = New Telerik.Reporting.TextBox()
        Me.txt2_4 = New Telerik.Reporting.TextBox()
        Me.txt2_5 = New Telerik.Reporting.TextBox()
        Me.txt3_1 = New Telerik.Reporting.TextBox()
        Me.txt3_2 = New Telerik.Reporting.TextBox()
        Me.txt3_3 = New Telerik.Reporting.TextBox()
        Me.txt3_4 = New Telerik.Reporting.TextBox()
        Me.txt3_5 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        Me.TextBox31 = New Telerik.Reporting.TextBox()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.0520833320915699R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.DetailSection1.Name = "DetailSection1"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idArea")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(3.93208384513855R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox26, Me.TextBox25, Me.TextBox24, Me.TextBox21, Me.TextBox19, Me.TextBox18, Me.txtImpacto1, Me.txtImpacto2, Me.txtImpacto3, Me.txtImpacto4, Me.txtImpacto5, Me.TextBox20, Me.txtProbabilidad1, Me.txtProbabilidad2, Me.txtProbabilidad3, Me.txt1_1, Me.txt1_2, Me.txt1_3, Me.txt1_4, Me.txt1_5, Me.txt2_1, Me.txt2_2, Me.txt2_3, Me.txt2_4, Me.txt2_5, Me.txt3_1, Me.txt3_2, Me.txt3_3, Me.txt3_4, Me.txt3_5, Me.TextBox22, Me.TextBox23, Me.TextBox31})
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'TextBox26
        '
        Me.TextBox26.CanGrow = False
        Me.TextBox26.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222222328186035R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.7513228058815002R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.TextBox26.Value = "=Amenazas( 4, 5, Fields.idEstudioArea)"
        '
        'TextBox25
        '
        Me.TextBox25.CanGrow = False
        Me.TextBox25.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.190476417541504R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.7513228058815002R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.TextBox25.Value = "=Amenazas(4, 4, Fields.idEstudioArea)"
        '
        'TextBox24
        '
        Me.TextBox24.CanGrow = False
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.7513228058815002R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.TextBox24.Value = "=Amenazas( 4, 3, Fields.idEstudioArea)"
        '
        'TextBox21
        '
        Me.TextBox21.CanGrow = False
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.126984596252441R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.7513228058815002R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.TextBox21.Value = "=Amenazas( 4, 2, Fields.idEstudioArea)"
        '
        'TextBox19
        '
        Me.TextBox19.CanGrow = False
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.09523868560791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.7513228058815002R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.TextBox19.Value = "=Amenazas( 4, 1,Fields.idEstudioArea)"
        '
        'TextBox18
        '
        Me.TextBox18.CanGrow = False
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.5722917318344116R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2958333492279053R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox18.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox18.Value = "=4 + ""-""+ Extremo()"
        '
        'txtImpacto1
        '
        Me.txtImpacto1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.095239162445068R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.462434768676758R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Name = "txtImpacto1"
        Me.txtImpacto1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto1.Value = "=""1-""+Apropiada()"
        '
        'txtImpacto2
        '
        Me.txtImpacto2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.126984596252441R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.462434768676758R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Name = "txtImpacto2"
        Me.txtImpacto2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto2.Value = "=""2-""+Mejorable()"
        '
        'txtImpacto3
        '
        Me.txtImpacto3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.462434768676758R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Name = "txtImpacto3"
        Me.txtImpacto3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto3.Value = "=""3-""+Insuficiente()"
        '
        'txtImpacto4
        '
        Me.txtImpacto4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.19047737121582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.462434768676758R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Name = "txtImpacto4"
        Me.txtImpacto4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto4.Value = "=""4-""+deficiente()"
        '
        'txtImpacto5
        '
        Me.txtImpacto5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222223281860352R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.462434768676758R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Name = "txtImpacto5"
        Me.txtImpacto5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto5.Value = "=""5-""+MuyDeficiente()"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.993121862411499R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.462434768676758R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0558853149414062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4735448360443115R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Value = "=Valor()"
        '
        'txtProbabilidad1
        '
        Me.txtProbabilidad1.CanGrow = False
        Me.txtProbabilidad1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.993121862411499R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.682539939880371R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Name = "txtProbabilidad1"
        Me.txtProbabilidad1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad1.Value = "=3 + ""-"" + Alto()"
        '
        'txtProbabilidad2
        '
        Me.txtProbabilidad2.CanGrow = False
        Me.txtProbabilidad2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.993121862411499R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6137566566467285R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Name = "txtProbabilidad2"
        Me.txtProbabilidad2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad2.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad2.Value = "=2 + ""-"" + Moderado()"
        '
        'txtProbabilidad3
        '
        Me.txtProbabilidad3.CanGrow = False
        Me.txtProbabilidad3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.993121862411499R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.544973850250244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Name = "txtProbabilidad3"
        Me.txtProbabilidad3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad3.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad3.Value = "=1 + ""-""+ Bajo()"
        '
        'txt1_1
        '
        Me.txt1_1.CanGrow = False
        Me.txt1_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.09523868560791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.682539939880371R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Name = "txt1_1"
        Me.txt1_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt1_1.Value = "=Amenazas( 3, 1, Fields.idEstudioArea)"
        '
        'txt1_2
        '
        Me.txt1_2.CanGrow = False
        Me.txt1_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.100529670715332R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.682539939880371R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Name = "txt1_2"
        Me.txt1_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt1_2.Value = "=Amenazas( 3, 2, Fields.idEstudioArea)"
        '
        'txt1_3
        '
        Me.txt1_3.CanGrow = False
        Me.txt1_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.682539939880371R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Name = "txt1_3"
        Me.txt1_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt1_3.Value = "=Amenazas( 3, 3, Fields.idEstudioArea)"
        '
        'txt1_4
        '
        Me.txt1_4.CanGrow = False
        Me.txt1_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.19047737121582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.682539939880371R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Name = "txt1_4"
        Me.txt1_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt1_4.Value = "=Amenazas( 3, 4, Fields.idEstudioArea)"
        '
        'txt1_5
        '
        Me.txt1_5.CanGrow = False
        Me.txt1_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222222328186035R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.682539939880371R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Name = "txt1_5"
        Me.txt1_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt1_5.Value = "=Amenazas( 3, 5, Fields.idEstudioArea)"
        '
        'txt2_1
        '
        Me.txt2_1.CanGrow = False
        Me.txt2_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.09523868560791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6137566566467285R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Name = "txt2_1"
        Me.txt2_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt2_1.Value = "=Amenazas( 2, 1, Fields.idEstudioArea)"
        '
        'txt2_2
        '
        Me.txt2_2.CanGrow = False
        Me.txt2_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.100529670715332R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6137566566467285R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Name = "txt2_2"
        Me.txt2_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt2_2.Value = "=Amenazas( 2, 2, Fields.idEstudioArea)"
        '
        'txt2_3
        '
        Me.txt2_3.CanGrow = False
        Me.txt2_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6137566566467285R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Name = "txt2_3"
        Me.txt2_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt2_3.Value = "=Amenazas( 2, 3, Fields.idEstudioArea)"
        '
        'txt2_4
        '
        Me.txt2_4.CanGrow = False
        Me.txt2_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.16528034210205R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6137566566467285R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Name = "txt2_4"
        Me.txt2_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt2_4.Value = "=Amenazas( 2, 4, Fields.idEstudioArea)"
        '
        'txt2_5
        '
        Me.txt2_5.CanGrow = False
        Me.txt2_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222222328186035R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6137566566467285R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Name = "txt2_5"
        Me.txt2_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt2_5.Value = "=Amenazas( 2, 5, Fields.idEstudioArea)"
        '
        'txt3_1
        '
        Me.txt3_1.CanGrow = False
        Me.txt3_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.09523868560791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.544973850250244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Name = "txt3_1"
        Me.txt3_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt3_1.Value = "=Amenazas( 1, 1, Fields.idEstudioArea)"
        '
        'txt3_2
        '
        Me.txt3_2.CanGrow = False
        Me.txt3_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.100529670715332R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.544973850250244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Name = "txt3_2"
        Me.txt3_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt3_2.Value = "=Amenazas( 1, 2, Fields.idEstudioArea)"
        '
        'txt3_3
        '
        Me.txt3_3.CanGrow = False
        Me.txt3_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.544973850250244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Name = "txt3_3"
        Me.txt3_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt3_3.Value = "=Amenazas( 1, 3, Fields.idEstudioArea)"
        '
        'txt3_4
        '
        Me.txt3_4.CanGrow = False
        Me.txt3_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.16528034210205R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.544973850250244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Name = "txt3_4"
        Me.txt3_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt3_4.Value = "=Amenazas( 1, 4, Fields.idEstudioArea)"
        '
        'txt3_5
        '
        Me.txt3_5.CanGrow = False
        Me.txt3_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222222328186035R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.544973850250244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Name = "txt3_5"
        Me.txt3_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Style.BackgroundColor = System.Drawing.Color.Empty
        Me.txt3_5.Value = "=Amenazas( 1, 5, Fields.idEstudioArea)"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.396825790405273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.132275581359863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.037036418914795R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Value = "=ProteccionExistente()"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.253968209028244R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.9560844898223877R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.0467894077301025R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Style.Font.Bold = True
        Me.TextBox23.Value = "=RiesgoAntesControles()"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.634921073913574R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.798942565917969R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Style.Font.Bold = True
        Me.TextBox31.Value = "=RiesgoResidual()"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.0520833320915699R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorArea
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdArea"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(6.489583492279053R, Telerik.Reporting.Drawing.UnitType.Inch)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' InitializeComponent also declares the IdEmpresa, IdEstudio and IdArea report parameters. The
    ''' property setters look these up by name, so they can only be used after this constructor has
    ''' run.
    ''' </summary>
    Sub New()
        ' InitializeComponent must be called first
        InitializeComponent()
        ' Set DataSource to a null reference ensures that
        ' the query is executed only once for the whole report.
        Me.DataSource = Nothing
    End Sub

#Region "Parámetros"

    ''' <summary>
    ''' Stays 0 until IdEmpresa is set. NeedDataSource passes it to ObtenerNombreMetodoPorEmpresa to
    ''' pick the semaphore method.
    ''' </summary>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter pushes the value into the report parameter before storing it, so the parameter
    ''' and the property stay equal. IdEstudio and IdArea follow the same pattern.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Set(ByVal Value As Integer)
            ' The parameter is updated first, so if that step throws, the field keeps its previous
            ' value.
            InicializarEmpresa(Value)
            Me._idEmpresa = Value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property
    ''' <summary>
    ''' The name must match ReportParameter1.Name exactly to reach the parameter declared in
    ''' InitializeComponent.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Passed unchanged as the study id to the report query in NeedDataSource.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Set(ByVal Value As Integer)
            InicializarEstudio(Value)
            Me._idEstudio = Value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' NeedDataSource converts it to text with CStr before passing it to the query, so 7 is sent as
    ''' "7". The IdArea report parameter is declared without a Type, unlike the two Integer
    ''' parameters.
    ''' </summary>
    Private _idArea As Integer
    Public Property IdArea() As Integer
        Set(ByVal Value As Integer)
            InicializarArea(Value)
            Me._idArea = Value
        End Set
        Get
            Return _idArea
        End Get
    End Property
    Protected Sub InicializarArea(ByVal IdArea As Integer)
        Me.ReportParameters("IdArea").Value = IdArea
    End Sub

#End Region

#Region "funciones"


    ''' <summary>
    ''' The shared functions in this region and in "Textos codigo" are called by name from the text
    ''' box expressions, for example "=Valor()", and return localized strings read from the Idioma
    ''' resources.
    ''' </summary>
    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function

    ''' <summary>
    ''' Returns the RiesgoInherente resource, which TextBox23 shows as the vertical-axis title.
    ''' </summary>
    Public Shared Function RiesgoAntesControles() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function

    Public Shared Function RiesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function

    Public Shared Function NombreAmenaza() As String
        Return My.Resources.Idioma.NombreAmenaza
    End Function

    Public Shared Function Valor() As String
        Return My.Resources.Idioma.Valor
    End Function

    ''' <summary>
    ''' Builds the text of one grid cell from the first column of every matching threat row. Entries
    ''' are joined by a comma and two spaces, and the text starts with one space. Rows "A" and "B"
    ''' give " A,  B", and no rows give "". Each cell expression runs its own query, so each area
    ''' costs twenty calls.
    ''' </summary>
    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal IdEstudioArea As Integer) As String
        Dim DaoControl As IDaoEstudioAmenazaControl
        ' Resolved through the locator on every call, so each cell expression does its own lookup
        ' as well as its own query.
        DaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

        Dim DataBase As AccesoDatos.IDataBase
        DataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim TablaAmenaza As DataTable
        ' The argument order is risk row, then protection column, then the study area id from the
        ' current group's data row. This matches cell expressions such as Amenazas(3, 2, ...) in
        ' txt1_2.
        TablaAmenaza = DaoControl.ConsultaAmenazasPorAreaRiesgoProteccion(RiesgoAntesControles, ProteccionExistente, IdEstudioArea)

        Dim Dato As String = ""

        For Each DatosAmenaza As System.Data.DataRow In TablaAmenaza.Rows
            ' True only before the first row, because the first entry already adds a leading
            ' space. This places the separator between entries and never before the first one.
            If Dato = "" Then
                Dato = " " & DatosAmenaza.Item(0)
            Else
                Dato = Dato & ",  " & DatosAmenaza.Item(0)
            End If
        Next


        Return Dato
    End Function


#End Region


    ''' <summary>
    ''' Runs because the constructor leaves DataSource empty. It binds the rows, then reads the
    ''' company's method and its semaphore and paints the grid, so cell colors depend on IdEmpresa
    ''' while the rows depend on IdEstudio and IdArea.
    ''' </summary>
    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorArea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim DaoControl As IDaoEstudioAmenazaControl
        DaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

        Dim Report As Telerik.Reporting.Processing.Report
        ' The data is bound to the processing report passed as sender. The constructor leaves the
        ' definition's DataSource empty so that this handler runs.
        Report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        Dim DataBase As AccesoDatos.IDataBase
        DataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim Datos As DataTable
        ' A new table is built on each run, so rows from an earlier render are not carried into
        ' this one.
        Datos = New DataTable("Table")

        ' Merging into a table named "Table" keeps it in step with the DataMember set below. The
        ' query reads the IdEstudio and IdArea properties, not the report parameters, so callers
        ' must set the properties.
        Datos.Merge(DaoControl.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea(Me.IdEstudio, CStr(Me.IdArea)).Tables(0))

        Report.DataMember = "Table"
        Report.DataSource = Datos

        Dim ConfiguracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        ConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim DatosMetodo As LogicaNegocio.DsEmpresa
        ' Only the first company row is used, and an empty result throws here.
        DatosMetodo = ConfiguracionEmpresa.ObtenerNombreMetodoPorEmpresa(IdEmpresa)

        ' Created directly with New, while the other data services in this method come from
        ' locators.
        Dim Daos As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoSemaforo
        Dim DatosSemaforo As System.Data.DataSet
        ' The semaphore is chosen by the idMetodo of the company's first row, and only Tables(0)
        ' of the result is painted.
        DatosSemaforo = Daos.ConsultarSemaforo(DatosMetodo.TblEmpresa(0).idMetodo, 0, 0)

        ' Colors are written to the definition items, so they stay on this report instance for
        ' later renders. Cells with no semaphore row keep the Color.Empty set in
        ' InitializeComponent.
        PintarMatriz(DatosSemaforo.Tables(0))
    End Sub

    ''' <summary>
    ''' Maps semaphore rows onto the grid: ejeX is the protection column (1 to 5) and ejeY is the
    ''' risk row (1 to 4). The txtR_C names count rows from the top, so ejeY 1 paints txt3_*, which
    ''' lists Amenazas(1, ...), and ejeY 4 paints the TextBox19 to TextBox26 row. For example, ejeX
    ''' 2 and ejeY 3 color txt1_2, the cell for Amenazas(3, 2). Values outside those ranges are
    ''' ignored, and a later row for the same cell overwrites an earlier one.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)
        For Each Datos As System.Data.DataRow In Semaforo.Rows
            Select Case Datos.Item("ejeX")
                Case 1
                    Select Case Datos.Item("ejeY")
                        Case 1
                            txt3_1.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 2
                            txt2_1.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 3
                            txt1_1.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 4
                            TextBox19.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                    End Select
                Case 2
                    Select Case Datos.Item("ejeY")
                        Case 1
                            txt3_2.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 2
                            txt2_2.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 3
                            txt1_2.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 4
                            TextBox21.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                    End Select
                Case 3
                    Select Case Datos.Item("ejeY")
                        Case 1
                            txt3_3.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 2
                            txt2_3.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 3
                            txt1_3.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 4
                            TextBox24.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                    End Select
                Case 4
                    Select Case Datos.Item("ejeY")
                        Case 1
                            txt3_4.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 2
                            txt2_4.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 3
                            txt1_4.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 4
                            TextBox25.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                    End Select
                Case 5
                    Select Case Datos.Item("ejeY")
                        Case 1
                            txt3_5.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 2
                            txt2_5.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 3
                            txt1_5.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                        Case 4
                            TextBox26.Style.BackgroundColor = ColorFondo(Datos.Item("color"))
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Matching is exact and case-sensitive. Any other name returns the default Color, which is
    ''' Color.Empty, so the cell is left without fill.
    ''' </summary>
    Private Function ColorFondo(ByVal Fondo As String) As System.Drawing.Color
        Select Case Fondo
            Case "amarillo"
                Return System.Drawing.Color.Yellow
            Case "rojo"
                Return System.Drawing.Color.Red
            Case "naranja"
                Return System.Drawing.Color.Orange
            Case "verde"
                Return System.Drawing.Color.Green
        End Select
    End Function

#Region "Textos codigo"

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object. A study with no row throws at
    ''' TblEstudio(0).
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' Resolves the stage-one risk management service and loads the whole study only to read
        ' nombreEstudio from its first row.
        Dim Estudio As LogicaNegocio.DsEstudio
        Dim sistema As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sistema = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Estudio = sistema.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Returns the ModuloAuditoria resource, not a resource named after the function.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function


    Public Shared Function Licencia() As String

        Dim configuracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        ' Created directly with New, and the licence data set is read again on every call.
        Dim empresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As System.Data.DataSet
        dsEmpresa = empresa.LicenciaAdquirida()

        ' Reads the company name from the first licence row; an empty table throws.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0)("nombreEmpresa")
    End Function

    ''' <summary>
    ''' Apropiada, Mejorable, Insuficiente, Deficiente and MuyDeficiente label protection columns 1
    ''' to 5 in that order, through txtImpacto1 to txtImpacto5.
    ''' </summary>
    Public Shared Function Apropiada() As String
        Return My.Resources.Idioma.Apropiada
    End Function

    Public Shared Function Mejorable() As String
        Return My.Resources.Idioma.Mejorable
    End Function

    Public Shared Function Insuficiente() As String
        Return My.Resources.Idioma.Insuficiente
    End Function

    Public Shared Function Deficiente() As String
        Return My.Resources.Idioma.Deficiente
    End Function

    Public Shared Function MuyDeficiente() As String
        Return My.Resources.Idioma.MuyDeficiente
    End Function

    ''' <summary>
    ''' Extremo, Alto, Moderado and Bajo label risk rows 4, 3, 2 and 1. The label expressions put
    ''' the number in front, giving "4-" followed by the Extremo text.
    ''' </summary>
    Public Shared Function Extremo() As String
        Return My.Resources.Idioma.extremo
    End Function

    Public Shared Function Alto() As String
        Return My.Resources.Idioma.Alto
    End Function

    Public Shared Function Moderado() As String
        Return My.Resources.Idioma.Moderado
    End Function

    Public Shared Function Bajo() As String
        Return My.Resources.Idioma.Bajo
    End Function

#End Region

End Class
