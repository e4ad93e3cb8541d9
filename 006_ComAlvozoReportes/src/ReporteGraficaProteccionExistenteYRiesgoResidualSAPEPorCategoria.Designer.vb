Partial Class ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorCategoria
    Inherits Telerik.Reporting.Report
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_5 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_4 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_3 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_2 As Telerik.Reporting.TextBox
    Friend WithEvents txt3_1 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_5 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_4 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_3 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_2 As Telerik.Reporting.TextBox
    Friend WithEvents txt2_1 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_5 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_4 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_3 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_2 As Telerik.Reporting.TextBox
    Friend WithEvents txt1_1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox25 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox26 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox31 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad3 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad2 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto5 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto4 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto3 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto2 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto1 As Telerik.Reporting.TextBox
    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.Group1 = New Telerik.Reporting.Group
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection
        Me.TextBox23 = New Telerik.Reporting.TextBox
        Me.TextBox22 = New Telerik.Reporting.TextBox
        Me.txt3_5 = New Telerik.Reporting.TextBox
        Me.txt3_4 = New Telerik.Reporting.TextBox
        Me.txt3_3 = New Telerik.Reporting.TextBox
        Me.txt3_2 = New Telerik.Reporting.TextBox
        Me.txt3_1 = New Telerik.Reporting.TextBox
        Me.txt2_5 = New Telerik.Reporting.TextBox
        Me.txt2_4 = New Telerik.Reporting.TextBox
        Me.txt2_3 = New Telerik.Reporting.TextBox
        Me.txt2_2 = New Telerik.Reporting.TextBox
        Me.txt2_1 = New Telerik.Reporting.TextBox
        Me.txt1_5 = New Telerik.Reporting.TextBox
        Me.txt1_4 = New Telerik.Reporting.TextBox
        Me.txt1_3 = New Telerik.Reporting.TextBox
        Me.txt1_2 = New Telerik.Reporting.TextBox
        Me.txt1_1 = New Telerik.Reporting.TextBox
        Me.TextBox19 = New Telerik.Reporting.TextBox
        Me.TextBox21 = New Telerik.Reporting.TextBox
        Me.TextBox24 = New Telerik.Reporting.TextBox
        Me.TextBox25 = New Telerik.Reporting.TextBox
        Me.TextBox26 = New Telerik.Reporting.TextBox
        Me.TextBox31 = New Telerik.Reporting.TextBox
        Me.txtProbabilidad3 = New Telerik.Reporting.TextBox
        Me.txtProbabilidad2 = New Telerik.Reporting.TextBox
        Me.txtProbabilidad1 = New Telerik.Reporting.TextBox
        Me.TextBox20 = New Telerik.Reporting.TextBox
        Me.TextBox18 = New Telerik.Reporting.TextBox
        Me.txtImpacto5 = New Telerik.Reporting.TextBox
        Me.txtImpacto4 = New Telerik.Reporting.TextBox
        Me.txtImpacto3 = New Telerik.Reporting.TextBox
        Me.txtImpacto2 = New Telerik.Reporting.TextBox
        Me.txtImpacto1 = New Telerik.Reporting.TextBox
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.052083332091569901, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.DetailSection1.Name = "DetailSection1"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idCategoriaRiesgo")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(4.1563286781311035, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox23, Me.TextBox22, Me.txt3_5, Me.txt3_4, Me.txt3_3, Me.txt3_2, Me.txt3_1, Me.txt2_5, Me.txt2_4, Me.txt2_3, Me.txt2_2, Me.txt2_1, Me.txt1_5, Me.txt1_4, Me.txt1_3, Me.txt1_2, Me.txt1_1, Me.TextBox19, Me.TextBox21, Me.TextBox24, Me.TextBox25, Me.TextBox26, Me.TextBox31, Me.txtProbabilidad3, Me.txtProbabilidad2, Me.txtProbabilidad1, Me.TextBox20, Me.TextBox18, Me.txtImpacto5, Me.txtImpacto4, Me.txtImpacto3, Me.txtImpacto2, Me.txtImpacto1})
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.253968209028244, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.9684543609619141, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.0467894077301025, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Style.Font.Bold = True
        Me.TextBox23.Value = "=RiesgoAntesControles()"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.24517536163330078, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.7938508987426758, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.87228631973266646, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Value = "=ProteccionExistente()"
        '
        'txt3_5
        '
        Me.txt3_5.CanGrow = False
        Me.txt3_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.9682540893554688, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.9525794982910156, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Name = "txt3_5"
        Me.txt3_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt3_5.Value = "=Amenazas( 1, 5, Fields.idEstudioCategoria)"
        '
        'txt3_4
        '
        Me.txt3_4.CanGrow = False
        Me.txt3_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.9365081787109375, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.9525794982910156, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Name = "txt3_4"
        Me.txt3_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt3_4.Value = "=Amenazas( 1, 4, Fields.idEstudioCategoria)"
        '
        'txt3_3
        '
        Me.txt3_3.CanGrow = False
        Me.txt3_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.9047632217407227, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.9525794982910156, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Name = "txt3_3"
        Me.txt3_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt3_3.Value = "=Amenazas( 1, 3, Fields.idEstudioCategoria)"
        '
        'txt3_2
        '
        Me.txt3_2.CanGrow = False
        Me.txt3_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.8465609550476074, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.9525794982910156, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Name = "txt3_2"
        Me.txt3_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt3_2.Value = "=Amenazas( 1, 2, Fields.idEstudioCategoria)"
        '
        'txt3_1
        '
        Me.txt3_1.CanGrow = False
        Me.txt3_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.8412704467773438, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.9525794982910156, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Name = "txt3_1"
        Me.txt3_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt3_1.Value = "=Amenazas( 1, 1, Fields.idEstudioCategoria)"
        '
        'txt2_5
        '
        Me.txt2_5.CanGrow = False
        Me.txt2_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.9682540893554688, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.0213632583618164, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Name = "txt2_5"
        Me.txt2_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt2_5.Value = "=Amenazas( 2, 5, Fields.idEstudioCategoria)"
        '
        'txt2_4
        '
        Me.txt2_4.CanGrow = False
        Me.txt2_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.9365081787109375, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.0213632583618164, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Name = "txt2_4"
        Me.txt2_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt2_4.Value = "=Amenazas( 2, 4, Fields.idEstudioCategoria)"
        '
        'txt2_3
        '
        Me.txt2_3.CanGrow = False
        Me.txt2_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.9047632217407227, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.0213632583618164, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Name = "txt2_3"
        Me.txt2_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt2_3.Value = "=Amenazas( 2, 3, Fields.idEstudioCategoria)"
        '
        'txt2_2
        '
        Me.txt2_2.CanGrow = False
        Me.txt2_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.8465609550476074, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.0213632583618164, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Name = "txt2_2"
        Me.txt2_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt2_2.Value = "=Amenazas( 2, 2, Fields.idEstudioCategoria)"
        '
        'txt2_1
        '
        Me.txt2_1.CanGrow = False
        Me.txt2_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.8412704467773438, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.0213632583618164, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Name = "txt2_1"
        Me.txt2_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt2_1.Value = "=Amenazas( 2, 1, Fields.idEstudioCategoria)"
        '
        'txt1_5
        '
        Me.txt1_5.CanGrow = False
        Me.txt1_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.9682540893554688, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0901463031768799, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Name = "txt1_5"
        Me.txt1_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt1_5.Value = "=Amenazas( 3, 5, Fields.idEstudioCategoria)"
        '
        'txt1_4
        '
        Me.txt1_4.CanGrow = False
        Me.txt1_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.9365081787109375, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0901463031768799, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Name = "txt1_4"
        Me.txt1_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt1_4.Value = "=Amenazas( 3, 4, Fields.idEstudioCategoria)"
        '
        'txt1_3
        '
        Me.txt1_3.CanGrow = False
        Me.txt1_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.9047632217407227, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0901463031768799, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Name = "txt1_3"
        Me.txt1_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt1_3.Value = "=Amenazas( 3, 3, Fields.idEstudioCategoria)"
        '
        'txt1_2
        '
        Me.txt1_2.CanGrow = False
        Me.txt1_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.8465609550476074, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0901463031768799, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Name = "txt1_2"
        Me.txt1_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt1_2.Value = "=Amenazas( 3, 2, Fields.idEstudioCategoria)"
        '
        'txt1_1
        '
        Me.txt1_1.CanGrow = False
        Me.txt1_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.8412704467773438, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.0901463031768799, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Name = "txt1_1"
        Me.txt1_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt1_1.Value = "=Amenazas( 3, 1, Fields.idEstudioCategoria)"
        '
        'TextBox19
        '
        Me.TextBox19.CanGrow = False
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.8412704467773438, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1589292287826538, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Style.BackgroundColor = System.Drawing.Color.Green
        Me.TextBox19.Value = "=Amenazas( 4, 1,Fields.idEstudioCategoria)"
        '
        'TextBox21
        '
        Me.TextBox21.CanGrow = False
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.8730163574218752, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1589292287826538, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.TextBox21.Value = "=Amenazas( 4, 2, Fields.idEstudioCategoria)"
        '
        'TextBox24
        '
        Me.TextBox24.CanGrow = False
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.9047632217407227, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1589292287826538, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.TextBox24.Value = "=Amenazas( 4, 3, Fields.idEstudioCategoria)"
        '
        'TextBox25
        '
        Me.TextBox25.CanGrow = False
        Me.TextBox25.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.9629631042480469, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1589292287826538, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Style.BackgroundColor = System.Drawing.Color.Red
        Me.TextBox25.Value = "=Amenazas(4, 4, Fields.idEstudioCategoria)"
        '
        'TextBox26
        '
        Me.TextBox26.CanGrow = False
        Me.TextBox26.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.9682540893554688, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1589292287826538, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Style.BackgroundColor = System.Drawing.Color.Red
        Me.TextBox26.Value = "=Amenazas( 4, 5, Fields.idEstudioCategoria)"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.3185205459594727, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.39702561497688293, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.7989425659179688, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Style.Font.Bold = True
        Me.TextBox31.Value = "=RiesgoResidual()"
        '
        'txtProbabilidad3
        '
        Me.txtProbabilidad3.CanGrow = False
        Me.txtProbabilidad3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5555558204650879, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(7.0001997947692871, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Name = "txtProbabilidad3"
        Me.txtProbabilidad3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad3.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad3.Value = "=1 + ""-""+ Bajo()"
        '
        'txtProbabilidad2
        '
        Me.txtProbabilidad2.CanGrow = False
        Me.txtProbabilidad2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5555558204650879, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.0689826011657715, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Name = "txtProbabilidad2"
        Me.txtProbabilidad2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad2.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad2.Value = "=2 + ""-"" + Moderado()"
        '
        'txtProbabilidad1
        '
        Me.txtProbabilidad1.CanGrow = False
        Me.txtProbabilidad1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5555558204650879, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.1377658843994141, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Name = "txtProbabilidad1"
        Me.txtProbabilidad1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad1.Value = "=3 + ""-"" + Alto()"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.5555558204650879, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.0319471359252929, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.05588531494140625, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.47354483604431152, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Value = "=Valor()"
        '
        'TextBox18
        '
        Me.TextBox18.CanGrow = False
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.4104167222976685, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.47507858276367188, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox18.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox18.Value = "=4 + ""-""+ Extremo()"
        '
        'txtImpacto5
        '
        Me.txtImpacto5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.9682540893554688, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.0319471359252929, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Name = "txtImpacto5"
        Me.txtImpacto5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto5.Value = "=""5-""+MuyDeficiente()"
        '
        'txtImpacto4
        '
        Me.txtImpacto4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.9312171936035156, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.0319471359252929, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Name = "txtImpacto4"
        Me.txtImpacto4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto4.Value = "=""4-""+deficiente()"
        '
        'txtImpacto3
        '
        Me.txtImpacto3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.9206352233886719, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.0319471359252929, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Name = "txtImpacto3"
        Me.txtImpacto3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto3.Value = "=""3-""+Insuficiente()"
        '
        'txtImpacto2
        '
        Me.txtImpacto2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.8571429252624512, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.0319471359252929, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Name = "txtImpacto2"
        Me.txtImpacto2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto2.Value = "=""2-""+Mejorable()"
        '
        'txtImpacto1
        '
        Me.txtImpacto1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.7142858505249023, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.0319471359252929, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Name = "txtImpacto1"
        Me.txtImpacto1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto1.Value = "=""1-""+Apropiada()"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.052083332091569901, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorCategoria
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdCategoria"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(6.7874999046325684, Telerik.Reporting.Drawing.UnitType.Inch)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
