Partial Class SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
    Inherits Telerik.Reporting.Report

    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad1 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad2 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad3 = New Telerik.Reporting.TextBox()
        Me.txtImpacto1 = New Telerik.Reporting.TextBox()
        Me.txtImpacto2 = New Telerik.Reporting.TextBox()
        Me.txtImpacto3 = New Telerik.Reporting.TextBox()
        Me.txtImpacto4 = New Telerik.Reporting.TextBox()
        Me.txtImpacto5 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox31 = New Telerik.Reporting.TextBox()
        Me.TextBox26 = New Telerik.Reporting.TextBox()
        Me.TextBox25 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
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
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.296846866607666R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox13, Me.TextBox14, Me.TextBox15, Me.TextBox16, Me.TextBox17})
        Me.DetailSection1.Name = "DetailSection1"
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0416666679084301R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.02091217041015625R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5583333969116211R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox13.Value = "=Fields.idAmenaza"
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.6000000834465027R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.02091217041015625R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.6000001430511475R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox14.Value = "=Fields.descripcionAmenaza"
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.300000190734863R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.02091217041015625R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0685921907424927R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox15.Value = "=Fields.RiesgoInherente"
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.399999141693115R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.02091217041015625R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0895050764083862R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox16.Value = "=Fields.ProteccionExistente"
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.591662406921387R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.02091248892247677R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.1374995708465576R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.19999980926513672R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox17.Value = "=Fields.RiesgoResidual"
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0793650820851326R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(10.920635223388672R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(19.809524536132812R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.Value = "=Fields.opinion"
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idEstudioEscenario")})
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(4.599999904632568R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox18, Me.txtProbabilidad1, Me.txtProbabilidad2, Me.txtProbabilidad3, Me.txtImpacto1, Me.txtImpacto2, Me.txtImpacto3, Me.txtImpacto4, Me.txtImpacto5, Me.TextBox20, Me.TextBox31, Me.TextBox26, Me.TextBox25, Me.TextBox24, Me.TextBox21, Me.TextBox19, Me.txt1_1, Me.txt1_2, Me.txt1_3, Me.txt1_4, Me.txt1_5, Me.txt2_1, Me.txt2_2, Me.txt2_3, Me.txt2_4, Me.txt2_5, Me.txt3_1, Me.txt3_2, Me.txt3_3, Me.txt3_4, Me.txt3_5, Me.TextBox22, Me.TextBox23, Me.TextBox1, Me.TextBox2})
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.TextBox18.CanGrow = False
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.058333396911621R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.40510115027427673R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox18.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox18.Value = "=4 + ""-""+ Extremo()"
        Me.txtProbabilidad1.CanGrow = False
        Me.txtProbabilidad1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.268253803253174R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.906507968902588R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Name = "txtProbabilidad1"
        Me.txtProbabilidad1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad1.Value = "=3 + ""-"" + Alto()"
        Me.txtProbabilidad2.CanGrow = False
        Me.txtProbabilidad2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.227513313293457R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.838352203369141R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Name = "txtProbabilidad2"
        Me.txtProbabilidad2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad2.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad2.Value = "=2 + ""-"" + Moderado()"
        Me.txtProbabilidad3.CanGrow = False
        Me.txtProbabilidad3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.227513313293457R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.7689409255981445R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Name = "txtProbabilidad3"
        Me.txtProbabilidad3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.101916790008545R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad3.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad3.Value = "=1 + ""-""+ Bajo()"
        Me.txtImpacto1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.370370864868164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.65079402923584R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Name = "txtImpacto1"
        Me.txtImpacto1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto1.Value = "=""1-""+Apropiada()"
        Me.txtImpacto2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.407407760620117R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.65079402923584R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Name = "txtImpacto2"
        Me.txtImpacto2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto2.Value = "=""2-""+Mejorable()"
        Me.txtImpacto3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.44444465637207R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.65079402923584R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Name = "txtImpacto3"
        Me.txtImpacto3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto3.Value = "=""3-""+Insuficiente()"
        Me.txtImpacto4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.455026626586914R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.65079402923584R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Name = "txtImpacto4"
        Me.txtImpacto4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto4.Value = "=""4-""+deficiente()"
        Me.txtImpacto5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.492060661315918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.65079402923584R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Name = "txtImpacto5"
        Me.txtImpacto5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto5.Value = "=""5-""+MuyDeficiente()"
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.227513313293457R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.65079402923584R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0558853149414062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4735448360443115R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Value = "=Valor()"
        Me.TextBox31.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.412698745727539R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.34391534328460693R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.798942565917969R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Style.Font.Bold = True
        Me.TextBox31.Value = "=RiesgoResidual()"
        Me.TextBox26.CanGrow = False
        Me.TextBox26.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.492060661315918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9788359999656677R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Style.BackgroundColor = System.Drawing.Color.Red
        Me.TextBox26.Value = "=Amenazas( 4, 5,Fields.idEscenario, Parameters.IdEstudio)"
        Me.TextBox25.CanGrow = False
        Me.TextBox25.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.455026626586914R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9788359999656677R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Style.BackgroundColor = System.Drawing.Color.Red
        Me.TextBox25.Value = "=Amenazas(4, 4,Fields.idEscenario, Parameters.IdEstudio)"
        Me.TextBox24.CanGrow = False
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.44444465637207R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9788359999656677R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.TextBox24.Value = "=Amenazas( 4, 3,Fields.idEscenario, Parameters.IdEstudio)"
        Me.TextBox21.CanGrow = False
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.407407760620117R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9788359999656677R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.TextBox21.Value = "=Amenazas( 4, 2,Fields.idEscenario, Parameters.IdEstudio)"
        Me.TextBox19.CanGrow = False
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.370370864868164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9788359999656677R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Style.BackgroundColor = System.Drawing.Color.Green
        Me.TextBox19.Value = "=Amenazas( 4, 1,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt1_1.CanGrow = False
        Me.txt1_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.370370864868164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.910053014755249R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Name = "txt1_1"
        Me.txt1_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt1_1.Value = "=Amenazas( 3, 1,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt1_2.CanGrow = False
        Me.txt1_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.380952835083008R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.910053014755249R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Name = "txt1_2"
        Me.txt1_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt1_2.Value = "=Amenazas( 3, 2,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt1_3.CanGrow = False
        Me.txt1_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.44444465637207R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.910053014755249R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Name = "txt1_3"
        Me.txt1_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt1_3.Value = "=Amenazas( 3, 3,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt1_4.CanGrow = False
        Me.txt1_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.48148250579834R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.910053014755249R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Name = "txt1_4"
        Me.txt1_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt1_4.Value = "=Amenazas( 3, 4,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt1_5.CanGrow = False
        Me.txt1_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.492060661315918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.910053014755249R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Name = "txt1_5"
        Me.txt1_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt1_5.Value = "=Amenazas( 3, 5,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt2_1.CanGrow = False
        Me.txt2_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.370370864868164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8412699699401855R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Name = "txt2_1"
        Me.txt2_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt2_1.Value = "=Amenazas( 2, 1,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt2_2.CanGrow = False
        Me.txt2_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.380952835083008R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8412699699401855R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Name = "txt2_2"
        Me.txt2_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt2_2.Value = "=Amenazas( 2, 2,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt2_3.CanGrow = False
        Me.txt2_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.44444465637207R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8412699699401855R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Name = "txt2_3"
        Me.txt2_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt2_3.Value = "=Amenazas( 2, 3,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt2_4.CanGrow = False
        Me.txt2_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.48148250579834R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8412699699401855R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Name = "txt2_4"
        Me.txt2_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt2_4.Value = "=Amenazas( 2, 4,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt2_5.CanGrow = False
        Me.txt2_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.492060661315918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.8412699699401855R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Name = "txt2_5"
        Me.txt2_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt2_5.Value = "=Amenazas( 2, 5,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt3_1.CanGrow = False
        Me.txt3_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.370370864868164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.772486686706543R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Name = "txt3_1"
        Me.txt3_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt3_1.Value = "=Amenazas( 1, 1,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt3_2.CanGrow = False
        Me.txt3_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.380952835083008R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.772486686706543R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Name = "txt3_2"
        Me.txt3_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt3_2.Value = "=Amenazas( 1, 2,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt3_3.CanGrow = False
        Me.txt3_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.44444465637207R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.772486686706543R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Name = "txt3_3"
        Me.txt3_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt3_3.Value = "=Amenazas( 1, 3,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt3_4.CanGrow = False
        Me.txt3_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.48148250579834R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.772486686706543R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Name = "txt3_4"
        Me.txt3_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt3_4.Value = "=Amenazas( 1, 4,Fields.idEscenario, Parameters.IdEstudio)"
        Me.txt3_5.CanGrow = False
        Me.txt3_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.492060661315918R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.772486686706543R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Name = "txt3_5"
        Me.txt3_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt3_5.Value = "=Amenazas( 1, 5,Fields.idEscenario, Parameters.IdEstudio)"
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.910053253173828R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.47089958190918R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.798942565917969R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Value = "=ProteccionExistente()"
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.7883599996566772R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.629629611968994R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.0467894077301025R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000006198883057R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Style.Font.Bold = True
        Me.TextBox23.Value = "=RiesgoAntesControles()"
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(19.809524536132812R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = True
        Me.TextBox2.Value = "=OpinionEspecifica()"
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6000000834465027R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox3})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        Me.GroupHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.[Double]
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.317460536956787R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.253968209028244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2698413133621216R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Value = "=Fields.idEscenario"
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.841270923614502R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.253968209028244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(14.476189613342285R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Style.Font.Bold = True
        Me.TextBox7.Value = "=Fields.descripcionEscenario"
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0416666679084301R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.4000000059604645R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5583333969116211R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox8.Value = "=IdAmenaza()"
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.6000000834465027R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.4000000059604645R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.6000001430511475R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox9.Value = "=NombreAmenaza()"
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.300000190734863R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.4000000059604645R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0685924291610718R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox10.Value = "=RiesgoAntesControles()"
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.399999141693115R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.4000000059604645R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0895050764083862R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox11.Value = "=ProteccionExistente()"
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.599997520446777R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.4000000059604645R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.1195831298828125R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox12.Value = "=RiesgoResidual()"
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.253968209028244R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.253968209028244R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.063292026519775R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Style.Font.Bold = True
        Me.TextBox3.Value = "=EscenariodeRiesgo()"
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
        ReportParameter3.Name = "IdEtapa"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(20.571430206298828R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad1 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad2 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad3 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto1 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto2 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto3 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto4 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox31 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox26 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox25 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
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
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
End Class
