Partial Class ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorEscenario
    Inherits Telerik.Reporting.Report

    'NOTA: el Diseñador requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim IdEmpresa As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim IdEstudio As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim IdEscenario As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.txt3_5 = New Telerik.Reporting.TextBox()
        Me.txt3_4 = New Telerik.Reporting.TextBox()
        Me.txt3_3 = New Telerik.Reporting.TextBox()
        Me.txt3_2 = New Telerik.Reporting.TextBox()
        Me.txt3_1 = New Telerik.Reporting.TextBox()
        Me.txt2_5 = New Telerik.Reporting.TextBox()
        Me.txt2_4 = New Telerik.Reporting.TextBox()
        Me.txt2_3 = New Telerik.Reporting.TextBox()
        Me.txt2_2 = New Telerik.Reporting.TextBox()
        Me.txt2_1 = New Telerik.Reporting.TextBox()
        Me.txt1_5 = New Telerik.Reporting.TextBox()
        Me.txt1_4 = New Telerik.Reporting.TextBox()
        Me.txt1_3 = New Telerik.Reporting.TextBox()
        Me.txt1_2 = New Telerik.Reporting.TextBox()
        Me.txt1_1 = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox25 = New Telerik.Reporting.TextBox()
        Me.TextBox26 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.TextBox31 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.txtImpacto5 = New Telerik.Reporting.TextBox()
        Me.txtImpacto4 = New Telerik.Reporting.TextBox()
        Me.txtImpacto3 = New Telerik.Reporting.TextBox()
        Me.txtImpacto2 = New Telerik.Reporting.TextBox()
        Me.txtImpacto1 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad3 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad2 = New Telerik.Reporting.TextBox()
        Me.txtProbabilidad1 = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.0520833320915699R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.507936418056488R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.306878566741943R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.0467894077301025R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000062R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Style.Font.Bold = True
        Me.TextBox23.Value = "=RiesgoAntesControles()"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.634921073913574R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(9.132275581359863R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.798942565917969R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000062R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Style.Font.Bold = True
        Me.TextBox22.Value = "=ProteccionExistente()"
        '
        'txt3_5
        '
        Me.txt3_5.CanGrow = False
        Me.txt3_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222223281860352R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.4350647926330566R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Name = "txt3_5"
        Me.txt3_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt3_5.Value = "=Amenazas( 1, 5,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt3_4
        '
        Me.txt3_4.CanGrow = False
        Me.txt3_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.19047737121582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.4350647926330566R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Name = "txt3_4"
        Me.txt3_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt3_4.Value = "=Amenazas( 1, 4,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt3_3
        '
        Me.txt3_3.CanGrow = False
        Me.txt3_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.4350647926330566R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Name = "txt3_3"
        Me.txt3_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt3_3.Value = "=Amenazas( 1, 3,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt3_2
        '
        Me.txt3_2.CanGrow = False
        Me.txt3_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.11091136932373R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.4350647926330566R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Name = "txt3_2"
        Me.txt3_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt3_2.Value = "=Amenazas( 1, 2,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt3_1
        '
        Me.txt3_1.CanGrow = False
        Me.txt3_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.0846562385559082R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.4350647926330566R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Name = "txt3_1"
        Me.txt3_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt3_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt3_1.Value = "=Amenazas( 1, 1,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt2_5
        '
        Me.txt2_5.CanGrow = False
        Me.txt2_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222223281860352R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.5038466453552246R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Name = "txt2_5"
        Me.txt2_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt2_5.Value = "=Amenazas( 2, 5,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt2_4
        '
        Me.txt2_4.CanGrow = False
        Me.txt2_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.19047737121582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.5038466453552246R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Name = "txt2_4"
        Me.txt2_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt2_4.Value = "=Amenazas( 2, 4,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt2_3
        '
        Me.txt2_3.CanGrow = False
        Me.txt2_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.5038466453552246R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Name = "txt2_3"
        Me.txt2_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt2_3.Value = "=Amenazas( 2, 3,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt2_2
        '
        Me.txt2_2.CanGrow = False
        Me.txt2_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.11091136932373R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.5038466453552246R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Name = "txt2_2"
        Me.txt2_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt2_2.Value = "=Amenazas( 2, 2,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt2_1
        '
        Me.txt2_1.CanGrow = False
        Me.txt2_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.0846562385559082R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.5038466453552246R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Name = "txt2_1"
        Me.txt2_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt2_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt2_1.Value = "=Amenazas( 2, 1,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt1_5
        '
        Me.txt1_5.CanGrow = False
        Me.txt1_5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222223281860352R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5726299285888672R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Name = "txt1_5"
        Me.txt1_5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_5.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt1_5.Value = "=Amenazas( 3, 5,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt1_4
        '
        Me.txt1_4.CanGrow = False
        Me.txt1_4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.19047737121582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5726299285888672R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Name = "txt1_4"
        Me.txt1_4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_4.Style.BackgroundColor = System.Drawing.Color.Red
        Me.txt1_4.Value = "=Amenazas( 3, 4,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt1_3
        '
        Me.txt1_3.CanGrow = False
        Me.txt1_3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5726299285888672R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Name = "txt1_3"
        Me.txt1_3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_3.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt1_3.Value = "=Amenazas( 3, 3,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt1_2
        '
        Me.txt1_2.CanGrow = False
        Me.txt1_2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.11091136932373R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5726299285888672R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Name = "txt1_2"
        Me.txt1_2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_2.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.txt1_2.Value = "=Amenazas( 3, 2,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'txt1_1
        '
        Me.txt1_1.CanGrow = False
        Me.txt1_1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.0846562385559082R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5726299285888672R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Name = "txt1_1"
        Me.txt1_1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txt1_1.Style.BackgroundColor = System.Drawing.Color.Green
        Me.txt1_1.Value = "=Amenazas( 3, 1,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'TextBox19
        '
        Me.TextBox19.CanGrow = False
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.0846562385559082R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.64597439765930176R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Style.BackgroundColor = System.Drawing.Color.Green
        Me.TextBox19.Value = "=Amenazas( 4, 1,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'TextBox21
        '
        Me.TextBox21.CanGrow = False
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.1269845962524414R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.64597439765930176R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.TextBox21.Value = "=Amenazas( 4, 2,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'TextBox24
        '
        Me.TextBox24.CanGrow = False
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.64597439765930176R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Style.BackgroundColor = System.Drawing.Color.Yellow
        Me.TextBox24.Value = "=Amenazas( 4, 3,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'TextBox25
        '
        Me.TextBox25.CanGrow = False
        Me.TextBox25.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.19047737121582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.64597439765930176R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox25.Style.BackgroundColor = System.Drawing.Color.Red
        Me.TextBox25.Value = "=Amenazas(4, 4,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'TextBox26
        '
        Me.TextBox26.CanGrow = False
        Me.TextBox26.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222223281860352R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.64597439765930176R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox26.Style.BackgroundColor = System.Drawing.Color.Red
        Me.TextBox26.Value = "=Amenazas( 4, 5,Fields.idEscenario, Parameters.IdEstudio)"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idEscenario")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(3.8958332538604736R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox23, Me.TextBox22, Me.txt3_5, Me.txt3_4, Me.txt3_3, Me.txt3_2, Me.txt3_1, Me.txt2_5, Me.txt2_4, Me.txt2_3, Me.txt2_2, Me.txt2_1, Me.txt1_5, Me.txt1_4, Me.txt1_3, Me.txt1_2, Me.txt1_1, Me.TextBox19, Me.TextBox21, Me.TextBox24, Me.TextBox25, Me.TextBox26, Me.TextBox31, Me.TextBox20, Me.txtImpacto5, Me.txtImpacto4, Me.txtImpacto3, Me.txtImpacto2, Me.txtImpacto1, Me.txtProbabilidad3, Me.txtProbabilidad2, Me.txtProbabilidad1, Me.TextBox18})
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.1428575515747071R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.798942565917969R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000062R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox31.Style.Font.Bold = True
        Me.TextBox31.Value = "=RiesgoResidual()"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.8095238208770752R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3088092803955078R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0558853149414062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.47354483604431152R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Value = "=Valor()"
        '
        'txtImpacto5
        '
        Me.txtImpacto5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(14.222223281860352R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3088092803955078R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Name = "txtImpacto5"
        Me.txtImpacto5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto5.Value = "=""5-""+MuyDeficiente()"
        '
        'txtImpacto4
        '
        Me.txtImpacto4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.190476417541504R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3088092803955078R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Name = "txtImpacto4"
        Me.txtImpacto4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto4.Value = "=""4-""+deficiente()"
        '
        'txtImpacto3
        '
        Me.txtImpacto3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.158730506896973R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3088092803955078R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Name = "txtImpacto3"
        Me.txtImpacto3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto3.Value = "=""3-""+Insuficiente()"
        '
        'txtImpacto2
        '
        Me.txtImpacto2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(8.1269845962524414R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3088092803955078R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Name = "txtImpacto2"
        Me.txtImpacto2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto2.Value = "=""2-""+Mejorable()"
        '
        'txtImpacto1
        '
        Me.txtImpacto1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.09523868560791R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(8.3088092803955078R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Name = "txtImpacto1"
        Me.txtImpacto1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.4699999988079071R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtImpacto1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtImpacto1.Value = "=""1-""+Apropiada()"
        '
        'txtProbabilidad3
        '
        Me.txtProbabilidad3.CanGrow = False
        Me.txtProbabilidad3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.8095238208770752R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(6.3386244773864746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Name = "txtProbabilidad3"
        Me.txtProbabilidad3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad3.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad3.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad3.Value = "=1 + ""-""+ Bajo()"
        '
        'txtProbabilidad2
        '
        Me.txtProbabilidad2.CanGrow = False
        Me.txtProbabilidad2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.8095238208770752R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.4074077606201172R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Name = "txtProbabilidad2"
        Me.txtProbabilidad2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad2.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad2.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad2.Value = "=2 + ""-"" + Moderado()"
        '
        'txtProbabilidad1
        '
        Me.txtProbabilidad1.CanGrow = False
        Me.txtProbabilidad1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.8095238208770752R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.4761908054351807R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Name = "txtProbabilidad1"
        Me.txtProbabilidad1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtProbabilidad1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.txtProbabilidad1.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.txtProbabilidad1.Value = "=3 + ""-"" + Alto()"
        '
        'TextBox18
        '
        Me.TextBox18.CanGrow = False
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.5104166269302368R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.21458339691162109R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.1019167900085449R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.8735451698303223R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox18.Style.VerticalAlign = Telerik.Reporting.Drawing.VerticalAlign.Middle
        Me.TextBox18.Value = "=4 + ""-""+ Extremo()"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.0520833320915699R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorEscenario
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        IdEmpresa.Name = "IdEmpresa"
        IdEmpresa.Type = Telerik.Reporting.ReportParameterType.[Integer]
        IdEstudio.Name = "IdEstudio"
        IdEstudio.Type = Telerik.Reporting.ReportParameterType.[Integer]
        IdEscenario.Name = "IdEscenario"
        Me.ReportParameters.Add(IdEmpresa)
        Me.ReportParameters.Add(IdEstudio)
        Me.ReportParameters.Add(IdEscenario)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(6.5270028114318848R, Telerik.Reporting.Drawing.UnitType.Inch)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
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
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox31 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto5 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto4 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto3 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto2 As Telerik.Reporting.TextBox
    Friend WithEvents txtImpacto1 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad3 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad2 As Telerik.Reporting.TextBox
    Friend WithEvents txtProbabilidad1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
End Class
